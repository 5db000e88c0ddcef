Imports System.IO

''' <summary>
''' These tests drive whole rounds through Play, using helpers inherited from Room, and check
''' dealing, result checks, token loss and recovery by reading chat lines, the save file and the
''' main form's list.
''' </summary>
Public Class RoundTests
    Inherits Room

    ''' <summary>The deal that a player's "Spin|" message carries, decrypted.</summary>
    Private Shared Function Dealt(ByVal lines As String(), ByVal player As String) As String()
        ' Single throws when no line or more than one line matches, so a player who gets no deal
        ' or two deals in one batch fails the test here.
        Dim spin As String = lines.Single(Function(line) line.StartsWith("ESP to " & player & ": Spin|"))
        ' "Spin|" is five characters long, so adding 5 starts the substring just past the bar; the
        ' tests then read the fields by position: 0 is the card list, 1 the round and 5 a single
        ' letter.
        Return DecryptSpin(spin.Substring(spin.IndexOf("Spin|") + 5)).Split("|"c)
    End Function

    ''' <summary>How many cards are left in the deck that StopTheBus.rbu holds for this row.</summary>
    Private Shared Function SavedDeckSize(ByVal row As Integer) As Integer
        ' The row index is the player's line in the save file; field 12 of the decrypted row is a
        ' comma list of the cards left, so a fresh deck gives 52.
        Return DecryptSpin(File.ReadAllLines("StopTheBus.rbu")(row)).Split("|"c)(12).Split(","c).Length
    End Function

    <Fact>
    Public Sub NewRoundDealsFiveCardsThenNextRoundDealsOn()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann", "Bob")
                 Deal(main)
                 Dim lines As String() = Said()
                 ' The start confirmation is the only prompt recorded.
                 Assert.Equal({"Are you sure you want to start?"}, Shown)
                 Dim spin As String() = Dealt(lines, "Ann")
                 Dim cards As String() = spin(0).Split(","c)
                 ' The card field is a "Y" flag followed by five cards, which makes six entries.
                 Assert.Equal("Y", cards(0))
                 Assert.Equal(6, cards.Length)
                 ' Each card is a suit letter and then a rank, with T for ten.
                 Assert.All(cards.Skip(1), Sub(card) Assert.Matches("^[SHDC][A2-9TJQK]$", card))
                 Assert.Equal("1", spin(1))
                 Assert.Equal(My.Settings.LastCharacter, spin(5))
                 Assert.Matches("^[A-Z]$", spin(5))
                 Assert.Equal(5, Dealt(lines, "Bob")(0).Split(","c).Length - 1)
                 Assert.Contains(Host & ": ** Get Your Cards for Round 1 and Send in Your Results **", lines)
                 ' The save file holds one row per player.
                 Assert.Equal(2, File.ReadAllLines("StopTheBus.rbu").Length)

                 Dim firstCharacter As String = spin(5)
                 ' Ann sends back her first three dealt cards, so the round 2 deal can be checked
                 ' against them.
                 Dim kept As String = cards(1) & "," & cards(2) & "," & cards(3)
                 Send("Ann", 12, "x," & kept)
                 Send("Bob", 7, "x,S3,H6,DT")
                 ' Results are checked and both lists are given before Next Round is used.
                 Click(main.btnCheckSends)
                 Click(main.btnList3OfaKind)
                 Click(main.btnListLostToken)
                 Assert.Contains(Host & ": No Player got 3-of-a-Kind this Round", Said())
                 ' The first Next Round click asks for registers and relabels the button "Send
                 ' Cards"; only the second click deals.
                 Click(main.btnNextRound)
                 Assert.Contains(Host & ": ** Please Register Your Stop the Bus Card Now **", Said())
                 Assert.Equal("Send Cards", main.btnNextRound.Text)
                 Click(main.btnNextRound)
                 lines = Said()
                 Assert.Contains(Host & ": ** Get Your Cards for Round 2 and Send in Your Results **", lines)
                 spin = Dealt(lines, "Ann")
                 Assert.Equal("2", spin(1))
                 ' Each new round takes a new letter.
                 Assert.NotEqual(firstCharacter, spin(5))
                 ' The round 2 deal is the "x" flag, one new card, then the three cards Ann sent,
                 ' e.g. x,CK followed by her three cards.
                 Assert.Matches("^x,[SHDC][A2-9TJQK]," & kept & "$", spin(0))
             End Sub)
    End Sub
    <Fact>
    Public Sub SendCardsClosesTheESPMailWindowsThatTheWorldOpens()
        Play(Sub()
                 ' The default ESP delay gives the closer (every PooferSpin ms) time to keep up.
                 My.Settings.ESPDelay = 0.3
                 Dim main As Form1 = Scored()
                 ' With no spins going out, no timer closes the reminder's window.
                 main.ListView1.Items(0).Selected = True
                 ' The menu item opens one mail window, which shows up as one line in MailFile.
                 Click(main.ESPPlayerToSendInResultsToolStripMenuItem)
                 Assert.Equal({"ESP Mail to Ann"}, File.ReadAllLines(MailFile))
                 Click(main.btnList3OfaKind)
                 Click(main.btnListLostToken)
                 Deal(main)
                 ' Dealing closes every open mail window, the reminder's included, and leaves the
                 ' closing timer stopped.
                 Assert.Empty(File.ReadAllLines(MailFile))
                 Assert.False(main.TimerCancelESPMail.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub CheckSendsAddsTheResultsOfThisRoundOnly()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann", "Bob")
                 Deal(main)
                 Send("Ann", 9, "x,S2,H5,D9")
                 ' Said is called to drop lines already spoken, so the next assertion sees only
                 ' what the check says.
                 Said()
                 Click(main.btnCheckSends)
                 ' Bob has not sent, so the check names him and asks for results.
                 Assert.Equal({Host & ": ** Checking Everyone has Sent in their Results **", Host & ": Bob",
                               Host & ": * Please Send in Your Results Now *"}, Said())
                 ' Ann's score column (subitem 2) is filled in even though the check is not yet
                 ' complete.
                 Assert.Equal("9", main.ListView1.Items(0).SubItems(2).Text)
                 ' The letter is always different from the current one: "R" when the last letter
                 ' is "Q", otherwise "Q".
                 Dim wrong As String = If(My.Settings.LastCharacter = "Q", "R", "Q")
                 Send("Bob", 4, "x,S3,H6,DT", lastCharacter:=wrong)
                 Click(main.btnCheckSends)
                 Assert.Contains(Host & ": Bob", Said())
                 ' A send carrying the wrong letter is not counted, so Bob is still listed and
                 ' keeps 0.
                 Assert.Equal("0", main.ListView1.Items(1).SubItems(2).Text)
                 Send("Bob", 4, "x,S3,H6,DT")
                 Said()
                 Click(main.btnCheckSends)
                 Assert.Equal({Host & ": ** Checking Everyone has Sent in their Results **", Host & ": ** Check OK **",
                               Host & ": Round is Finished and Adding Scores"}, Said())
                 Assert.Equal("4", main.ListView1.Items(1).SubItems(2).Text)
                 ' Ann stays at 9 after the second full check, so her result is not added twice.
                 Assert.Equal("9", main.ListView1.Items(0).SubItems(2).Text)
                 Assert.True(main.btnList3OfaKind.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub AutoCountdownChecksSendsAndEndsTheRound()
        Play(Sub()
                 My.Settings.AutoCountEnabled = "Yes"
                 ' The countdown runs for 20 seconds.
                 My.Settings.AutoCount = 20
                 Dim main As Form1 = Gather("Ann", "Bob")
                 Deal(main)
                 Send("Ann", 9, "x,S2,H5,D9", stopped:=True)
                 Said()
                 Dim heard As New List(Of String)
                 ' The 40 second deadline is twice the countdown, so the loop ends even if the
                 ' round never finishes, and the assertion below then shows what was heard.
                 Dim deadline As Date = Now.AddSeconds(40)
                 Dim bobSent As Boolean = False
                 ' The loop polls every 0.2 s and collects each batch of lines in order.
                 Do Until heard.Contains(Host & ": Round is Finished and Adding Scores") OrElse Now > deadline
                     Delay(0.2)
                     heard.AddRange(Said())
                     If Not bobSent AndAlso heard.Contains(Host & ": * Please Send in Your Results Now *") Then
                         ' Bob sends after the check at 15, before time is up.
                         Send("Bob", 4, "x,S3,H6,DT", stopped:=True)
                         ' This call keeps the lines spoken right after Bob's send out of heard.
                         Said()
                         bobSent = True
                     End If
                 Loop
                 ' The check names Bob once, then the countdown runs from 5 to 1 before time is up
                 ' and the round ends.
                 Assert.Equal({Host & ": ** Checking Everyone has Sent in their Results **", Host & ": Bob",
                               Host & ": * Please Send in Your Results Now *",
                               Host & ": * Auto Countdown 5... *", Host & ": * 4 *", Host & ": * 3 *", Host & ": * 2 *", Host & ": * 1 *",
                               Host & ": * Times Up! *", Host & ": Round is Finished and Adding Scores"}, heard)
                 Assert.Equal({"9", "4"}, {main.ListView1.Items(0).SubItems(2).Text, main.ListView1.Items(1).SubItems(2).Text})
                 ' Both stopped the bus, so each has a new deck.
                 Assert.Equal({52, 52}, {SavedDeckSize(0), SavedDeckSize(1)})
                 ' The time label is back at 0 when the round ends.
                 Assert.Equal("0", main.lblTime.Text)
                 Assert.True(main.btnList3OfaKind.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheLowestLoseTokensUntilTheyAreOffTheBus()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann", "Bob", "Cat")
                 Dim told As String() = {}
                 ' Each of the three rounds uses the same scores, so Bob and Cat tie for lowest
                 ' every time and each loses a token.
                 For round As Integer = 1 To 3
                     Deal(main)
                     If round = 2 Then
                         ' Bob stopped the bus, so everyone starts a new play with five new cards.
                         Dim lines As String() = Said()
                         Assert.Contains(Host & ": ** Shuffling Cards for New Play **", lines)
                         ' Every player's deal in the new play starts with the "Y" flag and has
                         ' exactly five cards.
                         Assert.All(lines.Where(Function(line) line.Contains(": Spin|")),
                                    Sub(line) Assert.Matches("^Y(,[SHDC][A2-9TJQK]){5}\|", DecryptSpin(line.Substring(line.IndexOf("Spin|") + 5))))
                     End If
                     Send("Ann", 20, "x,S2,H5,D9")
                     Send("Bob", 5, "x,S3,H6,DT", stopped:=True)
                     Send("Cat", 5, "x,C3,C6,CT")
                     Click(main.btnCheckSends)
                     Click(main.btnList3OfaKind)
                     Said()
                     Click(main.btnListLostToken)
                     ' The last round's list is kept in told for the off-the-bus check after the
                     ' loop.
                     told = Said()
                     Assert.Equal({Host & ": Stop the Bus for Round " & round & "... ", Host & ": Ann - 20",
                                   Host & ": Bob - 5 - Stopped the Bus - Lost a Token",
                                   Host & ": Cat - 5 - Lost a Token", Host & ": End of List"}, told.Take(5))
                     ' The token column (subitem 1) stays at 3 for Ann, while Bob and Cat go 3 -
                     ' round: 2, then 1, then 0.
                     Assert.Equal({"3", CStr(3 - round), CStr(3 - round)}, main.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(1).Text))
                 Next
                 Assert.Contains(Host & ": The Following Players Lost All Tokens and Off the Bus... ", told)
                 ' Players with no tokens are removed at the next deal, not when the list is
                 ' given.
                 Deal(main)
                 Dim deleted As String() = Said()
                 Assert.Contains(Host & ": x Bob is Off the Bus and deleted from game x", deleted)
                 Assert.Contains(Host & ": x Cat is Off the Bus and deleted from game x", deleted)
                 Assert.Equal({"Ann"}, main.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) row.Text))
             End Sub)
    End Sub

    <Fact>
    Public Sub RecoverBringsTheGameBackAndDealsOnFromTheSavedDecks()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann", "Bob")
                 Deal(main)
                 Send("Ann", 12, "x,S2,H5,D9")
                 Send("Bob", 7, "x,S3,H6,DT")
                 Click(main.btnCheckSends)
                 Click(main.btnList3OfaKind)
                 Click(main.btnListLostToken)
                 ' Ann's saved row is read before the restart; its field 12 is her remaining deck.
                 Dim saved As String() = DecryptSpin(File.ReadAllLines("StopTheBus.rbu")(0)).Split("|"c)
                 Dim lastCharacter As String = My.Settings.LastCharacter

                 ' Restart returns a new main form, and the old reference is replaced.
                 main = Restart()
                 Click(main.RecoverToolStripMenuItem)
                 Assert.Equal(Host & ": Recovery Successful!", Said().Last())
                 Assert.Equal({"Ann", "Bob"}, main.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) row.Text))
                 Assert.Equal("12", main.ListView1.Items(0).SubItems(2).Text)
                 Assert.Equal("1", main.lblRound.Text)
                 ' Recovery restores the round letter as well as the scores and the round number.
                 Assert.Equal(lastCharacter, main.StopTheBusLastCharacter)
                 Deal(main)
                 Dim spin As String = Said().Single(Function(line) line.StartsWith("ESP to Ann: Spin|"))
                 ' 17 is the length of "ESP to Ann: Spin|": 12 characters for "ESP to Ann: " and 5
                 ' for "Spin|".
                 Dim dealt As String() = DecryptSpin(spin.Substring(17)).Split("|"c)
                 ' The new card is the first card of the saved deck, followed by the three cards
                 ' Ann sent, so dealing carries on from the saved deck.
                 Assert.Equal("x," & saved(12).Split(","c)(0) & ",S2,H5,D9", dealt(0))
                 Assert.Equal("2", dealt(1))
             End Sub)
    End Sub
End Class
