''' <summary>
''' Exercises the right-click menus of the main player list and the round menus on dealt rounds. The
''' menus are clicked through the Room helpers, and the tests compare what is spoken with the spin
''' lines captured when cards were dealt. SpinSentTo picks a player's latest spin line out of that
''' capture, and Rows reads a list view's first-column texts. Selection in ListView1 decides which
''' players each player-menu item acts on.
''' </summary>
Public Class MenuTests
    Inherits Room

    ''' <summary>
    ''' Last with a predicate throws when no line matches, so a missing spin fails the test.
    ''' </summary>
    Private Shared Function SpinSentTo(ByVal lines As IEnumerable(Of String), ByVal player As String) As String
        Return lines.Last(Function(line) line.StartsWith("ESP to " & player & ": Spin|"))
    End Function

    Private Shared Function Rows(ByVal list As ListView) As IEnumerable(Of String)
        Return list.Items.Cast(Of ListViewItem).Select(Function(row) row.Text)
    End Function

    <Fact>
    Public Sub PlayerMenuWarnsWhenNoPlayerIsSelected()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann")
                 ' With nothing selected, every player-menu item warns, speaks nothing and leaves
                 ' the list unchanged.
                 Click(main.DeletePlayerToolStripMenuItem)
                 Click(main.ReSendSpinToPlayerToolStripMenuItem)
                 Click(main.ESPPlayerToSendInResultsToolStripMenuItem)
                 Click(main.OverrideSelectedPlayerToolStripMenuItem)
                 Click(main.AddPlayerToTiebreakerToolStripMenuItem)
                 Assert.Equal({"No player is selected to delete!", "No Player is Selected to ReSend Spin!", "No Player is Selected!",
                               "No Player is Selected to Override!", "No Player is Selected to Add to Tiebreaker!"}, Shown)
                 Assert.Empty(Said())
                 Assert.Equal({"Ann"}, Rows(main.ListView1))
             End Sub)
    End Sub

    <Fact>
    Public Sub PlayerMenuActsOnTheSelectedPlayers()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann", "Bob")
                 Deal(main)
                 ' The dealt lines hold each player's spin, which the resend items must repeat
                 ' exactly.
                 Dim dealt As String() = Said()
                 Dim ann As ListViewItem = main.ListView1.Items(0)
                 Dim bob As ListViewItem = main.ListView1.Items(1)
                 ann.Selected = True
                 bob.Selected = True
                 ' Two Yes replies are queued before the resend with both players selected. Each
                 ' player then gets the same spin again, followed by a reminder ESP.
                 Reply(DialogResult.Yes)
                 Reply(DialogResult.Yes)
                 Click(main.ReSendSpinToPlayerToolStripMenuItem)
                 Dim resent As String() = Said()
                 Assert.Equal({SpinSentTo(dealt, "Ann"), "ESP to Ann: ** Get Your Cards for Round 1 and Send in Your Results **",
                               SpinSentTo(dealt, "Bob"), "ESP to Bob: ** Get Your Cards for Round 1 and Send in Your Results **"}, resent)
                 Reply(DialogResult.Yes)
                 ' Resend to all repeats both spins and ends with one public reminder instead of
                 ' per-player ESPs.
                 Click(main.ReSendSpinsToAllPlayersToolStripMenuItem)
                 Assert.Equal({SpinSentTo(dealt, "Ann"), SpinSentTo(dealt, "Bob"),
                               Host & ": ** Get Your Cards for Round 1 and Send in Your Results **"}, Said())

                 ' With only Bob selected, the reminder and the override act on Bob alone.
                 ' SubItems(7) becomes "True" for him and stays "False" for Ann.
                 ann.Selected = False
                 Click(main.ESPPlayerToSendInResultsToolStripMenuItem)
                 Assert.Equal({"ESP to Bob: Please Send in Your Results Now!"}, Said())
                 Reply(DialogResult.Yes)
                 Click(main.OverrideSelectedPlayerToolStripMenuItem)
                 Assert.Equal({Host & ": Host Overrides Check Sends"}, Said())
                 Assert.Equal("True", bob.SubItems(7).Text)
                 Assert.Equal("False", ann.SubItems(7).Text)

                 ' Bob is added through the menu and Ann through a double-click, and the
                 ' tiebreaker keeps that order.
                 Click(main.AddPlayerToTiebreakerToolStripMenuItem)
                 bob.Selected = False
                 ann.Selected = True
                 Raise(main.ListView1, "OnDoubleClick", EventArgs.Empty)
                 Assert.Equal({"Bob", "Ann"}, Rows(My.MyProject.Forms.Form6.ListViewTiebreaker))
                 Assert.Equal("Players 2", My.MyProject.Forms.Form6.ListViewTiebreaker.Columns(0).Text)

                 ' Deleting Ann updates the header count and rewrites the save file to a single
                 ' line for Bob.
                 Reply(DialogResult.Yes)
                 Click(main.DeletePlayerToolStripMenuItem)
                 Assert.Equal({Host & ": x Ann has been deleted from the game x"}, Said())
                 Assert.Equal({"Bob"}, Rows(main.ListView1))
                 Assert.Equal("Players 1", main.ListView1.Columns(0).Text)
                 Assert.Single(IO.File.ReadAllLines("StopTheBus.rbu"))
             End Sub)
    End Sub

    <Fact>
    Public Sub CheckSendsMenuRemindsPausesAndOverrides()
        Play(Sub()
                 ' Auto countdown is enabled with 70 seconds so that the pause and resume items
                 ' have a running timer to act on.
                 My.Settings.AutoCountEnabled = "Yes"
                 My.Settings.AutoCount = 70
                 Dim main As Form1 = Gather("Ann", "Bob")
                 Deal(main)
                 Send("Ann", 9, "x,S2,H5,D9")
                 ' Only Ann has sent in, so the reminder goes to Bob alone.
                 Click(main.btnCheckSends)
                 Said()
                 Click(main.ESPToSendInResultsToolStripMenuItem)
                 Assert.Equal({"ESP to Bob: Please Send in Your Results Now!"}, Said())

                 ' Pausing stops Timer1. The unchanged label after 1.5 seconds shows that the
                 ' countdown really halted.
                 Click(main.PauseAndResumeToolStripMenuItem)
                 Dim paused As String = main.lblTime.Text
                 Assert.Equal({Host & ": * Auto Countdown is Paused at " & paused & " Seconds *"}, Said())
                 Assert.False(main.Timer1.Enabled)
                 Delay(1.5)
                 Assert.Equal(paused, main.lblTime.Text)
                 Click(main.PauseAndResumeToolStripMenuItem)
                 Assert.Equal({Host & ": * Auto Countdown is Resumed at " & paused & " Seconds *"}, Said())
                 Assert.True(main.Timer1.Enabled)

                 ' Overriding marks every player as sent, finishes the round, stops the countdown,
                 ' enables the 3-of-a-kind list and disables Check Sends.
                 Click(main.OverrideCheckSendsToolStripMenuItem)
                 Assert.Equal({Host & ": Host Overrides Check Sends", Host & ": ** Check OK **", Host & ": Round is Finished and Adding Scores"}, Said())
                 Assert.Equal({"True", "True"}, main.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(7).Text))
                 Assert.False(main.Timer1.Enabled)
                 Assert.True(main.btnList3OfaKind.Enabled)
                 Assert.False(main.btnCheckSends.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub StopTheBusMenuListsTokensAndRoundPoints()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann", "Bob")
                 Deal(main)
                 ' Ann stops the bus with 20 points and Bob scores 5. Both lists are then spoken
                 ' highest first in "value - name" form.
                 Send("Ann", 20, "x,S2,H5,D9", stopped:=True)
                 Send("Bob", 5, "x,S3,H6,DT")
                 Click(main.btnCheckSends)
                 Click(main.btnList3OfaKind)
                 Click(main.btnListLostToken)
                 Said()
                 Click(main.ListTokensToolStripMenuItem)
                 Assert.Equal({Host & ": Total Bus Fare Tokens Left... ", Host & ": 3 - Ann", Host & ": 2 - Bob", Host & ": ** End of List **"}, Said())
                 Click(main.ListRoundPointsToolStripMenuItem)
                 Assert.Equal({Host & ": Points for Round 1... ", Host & ": 20 - Ann", Host & ": 5 - Bob", Host & ": ** End of List **"}, Said())
             End Sub)
    End Sub
End Class
