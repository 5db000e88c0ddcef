''' <summary>
''' Drives the program's dialogs through the Room base class. Each test runs its steps inside Play
''' on the UI thread. Replies are queued with Reply before the Click that opens a modal dialog or
''' message box, because the Room's answering timer consumes them in queue order. The tests then
''' check My.Settings, the main form's controls and the chat lines that Said returns. The jackpot
''' and tiebreaker windows are not answered through Reply; they are taken from My.MyProject.Forms
''' and driven directly.
''' </summary>
Public Class DialogTests
    Inherits Room

    <Fact>
    Public Sub GameSettingsShowsAndSavesTheSettings()
        Play(Sub()
                 ' Rounds is set before Start so that the main form loads with 12. Cancel must
                 ' then leave both the setting and lblRounds at 12, even though the dialog's value
                 ' was changed to 20.
                 My.Settings.Rounds = 12
                 Dim main As Form1 = Start()
                 ' The Reply must be queued before the menu click, since showing the dialog blocks
                 ' until these steps close it.
                 Reply(Sub(dialog)
                           Dim settings As Form3 = CType(dialog, Form3)
                           Assert.Equal(12D, settings.NumericUpDownRounds.Value)
                           ' "No" comes from the defaults that Room.Reset restores before every
                           ' test, so this check depends on that default.
                           Assert.Equal("No", settings.ComboBoxAutoCountdown.Text)
                           settings.NumericUpDownRounds.Value = 20
                           settings.btnCancelSettings.PerformClick()
                       End Sub)
                 Click(main.GameSettingsToolStripMenuItem)
                 Assert.Equal(12, My.Settings.Rounds)
                 Assert.Equal("12", main.lblRounds.Text)

                 ' In this second pass every field is changed and Save is pressed, so each field's
                 ' value must reach its setting and the main form.
                 Reply(Sub(dialog)
                           Dim settings As Form3 = CType(dialog, Form3)
                           settings.NumericUpDownRounds.Value = 20
                           ' 0.2 and 0.3 stay above the 0.1 that Reset sets as the shortest
                           ' allowed delay.
                           settings.NumericUpDownTalkDelay.Value = 0.2D
                           settings.NumericUpDownESPDelay.Value = 0.3D
                           settings.NumericUpDownPooferSpin.Value = 300
                           settings.NumericUpDownTopPlayers.Value = 2
                           settings.NumericUpDownAutoCountdown.Value = 45
                           settings.ComboBoxAutoCountdown.Text = "Yes"
                           settings.ComboBoxTimerEnabled.Text = "No"
                           settings.ComboBoxAlwaysOnTop.Text = "No"
                           settings.btnSaveSettings.PerformClick()
                       End Sub)
                 Click(main.GameSettingsToolStripMenuItem)
                 ' The integer settings are compared as one array, so a single mismatch shows all
                 ' four values side by side.
                 Assert.Equal({20, 2, 300, 45}, {My.Settings.Rounds, My.Settings.TopNumPlayers, My.Settings.PooferSpin, My.Settings.AutoCount})
                 Assert.Equal({0.2, 0.3}, {My.Settings.TalkDelay, My.Settings.ESPDelay})
                 Assert.Equal({"Yes", "No", "No"}, {My.Settings.AutoCountEnabled, My.Settings.TimerEnabled, My.Settings.AlwaysOnTop})
                 Assert.Equal("20", main.lblRounds.Text)
                 ' The PooferSpin value of 300 is copied straight into
                 ' TimerCancelESPMail.Interval, which a WinForms timer reads as milliseconds.
                 Assert.Equal(300, main.TimerCancelESPMail.Interval)
                 ' TimerEnabled "No" disables lblTimer, AlwaysOnTop "No" clears both TopMost and
                 ' the menu check, and saving with auto countdown "Yes" leaves Pause and Resume
                 ' enabled.
                 Assert.False(main.lblTimer.Enabled)
                 Assert.False(main.TopMost)
                 Assert.False(main.AlwaysOnTopToolStripMenuItem.Checked)
                 Assert.True(main.PauseAndResumeToolStripMenuItem.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub MacroSettingsSavesAMacroThatItsButtonSpeaks()
        Play(Sub()
                 ' MacroOne is seeded before Start so that the dialog opens on macro 1 with this
                 ' text.
                 My.Settings.MacroOne = "First macro"
                 Dim main As Form1 = Start()
                 Reply(Sub(dialog)
                           Dim macros As Form4 = CType(dialog, Form4)
                           Assert.Equal("First macro", macros.RichTextBoxMacros.Text)
                           ' Moving the number control to 3 switches both the label and the editor
                           ' to slot 3.
                           macros.NumericUpDownMacro.Value = 3
                           Assert.Equal("Macro 3", macros.lblMacro.Text)
                           macros.RichTextBoxMacros.Text = "Welcome aboard" & vbLf & "Have fun "
                           ' The face button adds the ³ character after the trailing space, as the
                           ' saved value "Have fun ³" shows.
                           Click(macros.btnFace3)
                           macros.btnSaveMacro.PerformClick()
                           ' Going back to slot 1 after the save shows its text unchanged, so
                           ' saving one slot does not touch the others.
                           macros.NumericUpDownMacro.Value = 1
                           Assert.Equal("First macro", macros.RichTextBoxMacros.Text)
                           macros.btnExitSettings.PerformClick()
                       End Sub)
                 Click(main.MacroSettingsToolStripMenuItem)
                 ' The vbLf typed into the editor is kept inside the saved setting.
                 Assert.Equal("Welcome aboard" & vbLf & "Have fun ³", My.Settings.MacroThree)
                 ' The macro button's tooltip is refreshed to the newly saved text.
                 Assert.Equal(My.Settings.MacroThree, main.ToolTip1.GetToolTip(main.btnMacro3))
                 Click(main.btnMacro3)
                 ' Each line of the macro is spoken as its own chat line with the host prefix, so
                 ' the two-line macro gives two lines.
                 Assert.Equal({Host & ": Welcome aboard", Host & ": Have fun ³"}, Said())
             End Sub)
    End Sub

    <Fact>
    Public Sub JackpotTakesTransfersFromTheChatAndKeepsTheTotal()
        Play(Sub()
                 Dim main As Form1 = Start()
                 Click(main.btnStartGame)
                 Click(main.JackpotToolStripMenuItem)
                 ' Form5 is not modal, so its default instance is driven directly instead of
                 ' through Reply.
                 Dim jackpot As Form5 = My.MyProject.Forms.Form5
                 ' These are two token transfers and one system message that is not a transfer.
                 Chat("<system>: You've received 25 tokens from Ann.")
                 Chat("<system>: You've received 10 tokens from Bob Lee.")
                 Chat("<system>: You've received a message from Cat.")
                 ' Said is called here only to skip past the lines read so far, so that later
                 ' assertions see only newer chat.
                 Said()
                 Click(jackpot.btnGetTokens)
                 ' Get Tokens takes the latest transfer, the 10 tokens from Bob Lee rather than
                 ' Ann's earlier 25. The two-word name is kept whole, and the plain message line
                 ' is ignored.
                 Assert.Equal("Bob Lee", jackpot.TextBoxAvieName.Text)
                 Assert.Equal(10D, jackpot.NumericUpDownAmountDonated.Value)
                 Click(jackpot.btnAddToJackpot)
                 ' This transfer arrives after the first add. The expected chat further down
                 ' includes this system line itself, because Said returns every new line of the
                 ' chat file.
                 Chat("<system>: You've received 1 tokens from Ann.")
                 Click(jackpot.btnGetTokens)
                 Assert.Equal("Ann", jackpot.TextBoxAvieName.Text)
                 ' With 1 token the donation line says "token", but the total line still says
                 ' "tokens".
                 Click(jackpot.btnAddToJackpot)
                 ' A negative amount is accepted and spoken as a removal, so the total goes from
                 ' 11 + (-5) to 6.
                 jackpot.NumericUpDownAmountDonated.Value = -5
                 Click(jackpot.btnAddToJackpot)
                 Click(jackpot.btnSayTotalJackpotAmount)
                 Assert.Equal({Host & ": Bob Lee donates 10 tokens to the Jackpot.", Host & ": Jackpot is now 10 tokens.",
                               "<system>: You've received 1 tokens from Ann.",
                               Host & ": Ann donates 1 token to the Jackpot.", Host & ": Jackpot is now 11 tokens.",
                               Host & ": Host removes -5 tokens from the Jackpot.", Host & ": Jackpot is now 6 tokens.",
                               Host & ": Total Jackpot Amount is 6 tokens."}, Said())
                 ' The running total is also kept in the JackpotTotal setting.
                 Assert.Equal(6, My.Settings.JackpotTotal)

                 ' Exit saves the window position to JPWindowPosition. Reopening restores both
                 ' that location and the total of 6 in its text box.
                 jackpot.Location = New Point(321, 123)
                 Click(jackpot.btnExitJackpot)
                 Assert.Equal(New Point(321, 123), My.Settings.JPWindowPosition)
                 Click(main.JackpotToolStripMenuItem)
                 Assert.Equal(New Point(321, 123), My.MyProject.Forms.Form5.Location)
                 Assert.Equal("6", My.MyProject.Forms.Form5.TextBoxTotalJackpotAmount.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TiebreakerTakesGuessesAndDrawsTheClosest()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann", "Bob", "Cat")
                 Click(main.TiebreakerToolStripMenuItem)
                 Dim tiebreaker As Form6 = My.MyProject.Forms.Form6
                 ' Starting with an empty tiebreaker list shows a message box. No reply is queued,
                 ' so its first button is clicked.
                 Click(tiebreaker.btnStart)
                 Assert.StartsWith("Please List Top Winners to add ties automatically", Shown.Last())
                 ' All three players are selected in the main list and added through the player
                 ' menu, which fills Form6 with Ann, Bob and Cat.
                 For Each row As ListViewItem In main.ListView1.Items
                     row.Selected = True
                 Next
                 Click(main.AddPlayerToTiebreakerToolStripMenuItem)
                 ' Row 2 is Cat. The queued Yes confirms the delete question.
                 tiebreaker.ListViewTiebreaker.Items(2).Selected = True
                 Reply(DialogResult.Yes)
                 Click(tiebreaker.DeletePlayerToolStripMenuItem)
                 Assert.Equal({Host & ": x Cat has been deleted from Tiebreaker x"}, Said())

                 ' This ESP was sent before the tiebreaker started, so it appears first in the
                 ' chat read after Start.
                 Chat("ESP from Ann: 55")
                 Click(tiebreaker.btnStart)
                 Assert.Equal({"ESP from Ann: 55", Host & ": * Starting Tiebreaker *",
                               Host & ": The Following Players Please ESP " & Host & " a Number from 1 to 100... ",
                               Host & ": Ann", Host & ": Bob", Host & ": * End of List *"}, Said())
                 ' Bo is not on the list and 150 is outside 1 to 100. Get Number acknowledges only
                 ' Bob's 7 and Ann's 42, in that order.
                 Chat("ESP from Bo: 9")
                 Chat("ESP from Ann: 42")
                 Chat("ESP from Bob: 150")
                 Chat("ESP from Bob: 7")
                 Said()
                 Click(tiebreaker.btnGetNumber)
                 Assert.Equal({"ESP to Bob: Number 7 was received! ³", "ESP to Ann: Number 42 was received! ³"}, Said())
                 ' Once every listed player has a number, Ask for Number announces that everyone
                 ' has sent instead of asking again.
                 Click(tiebreaker.btnAskForNumber)
                 Assert.Equal(Host & ": * Everyone has Sent a Number *", Said().Last())

                 Click(tiebreaker.btnDrawNumber)
                 Dim drawn As String() = Said()
                 ' The random number is parsed out of the second drawn line by stripping the host
                 ' prefix and the stars.
                 Dim number As Integer = CInt(drawn(1).Replace(Host & ": * ", "").Replace(" *", ""))
                 Assert.InRange(number, 1, 100)
                 ' The expected lines are rebuilt by sorting on distance. For example, a draw of
                 ' 40 gives Ann 2 away before Bob 33 away.
                 Dim guesses = {New With {.Name = "Ann", .Guess = 42}, New With {.Name = "Bob", .Guess = 7}}.OrderBy(Function(g) Math.Abs(g.Guess - number))
                 Assert.Equal({Host & ": Drawing a Number at Random... ", drawn(1)}.Concat(
                              guesses.Select(Function(g) Host & ": " & g.Name & " guessed " & g.Guess & " and was '" & Math.Abs(g.Guess - number) & "' away.")), drawn)

                 ' Reset empties the list and puts the buttons back in their starting states.
                 Click(tiebreaker.btnReset)
                 Assert.Empty(tiebreaker.ListViewTiebreaker.Items)
                 Assert.True(tiebreaker.btnStart.Enabled)
                 Assert.False(tiebreaker.btnDrawNumber.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub AlwaysOnTopAboutAndExit()
        Play(Sub()
                 Dim main As Form1 = Start()
                 ' TopMost is on by default after Reset. Each click of the menu item toggles
                 ' TopMost, the check mark and the saved setting together.
                 Assert.True(main.TopMost)
                 Click(main.AlwaysOnTopToolStripMenuItem)
                 Assert.Equal({False, False}, {main.TopMost, main.AlwaysOnTopToolStripMenuItem.Checked})
                 Assert.Equal("No", My.Settings.AlwaysOnTop)
                 Click(main.AlwaysOnTopToolStripMenuItem)
                 Assert.Equal({True, True}, {main.TopMost, main.AlwaysOnTopToolStripMenuItem.Checked})
                 Assert.Equal("Yes", My.Settings.AlwaysOnTop)

                 Dim abouts As New List(Of String)
                 ' Both About menu items open Form2. Each reply records the label text and closes
                 ' the dialog with OK.
                 For Each about As ToolStripMenuItem In {main.AboutStopTheBusToolStripMenuItem, main.AboutStopTheBusToolStripMenuItem1}
                     Reply(Sub(dialog)
                               abouts.Add(CType(dialog, Form2).lblAbout.Text)
                               CType(dialog, Form2).btnOK.PerformClick()
                           End Sub)
                     Click(about)
                 Next
                 Assert.Equal({"Stop the Bus Hoster v1.03 by Jane Doe", "Stop the Bus Hoster v1.03 by Jane Doe"}, abouts)

                 ' Answering No on either Exit item keeps the main window open. The Yes on the
                 ' third exit closes and disposes it. All three questions are recorded in Shown.
                 Reply(DialogResult.No)
                 Click(main.ExitToolStripMenuItem)
                 Reply(DialogResult.No)
                 Click(main.ExitToolStripMenuItem1)
                 Assert.True(main.Visible)
                 Reply(DialogResult.Yes)
                 Click(main.ExitToolStripMenuItem)
                 Assert.Equal(Enumerable.Repeat("Are you sure you want to exit Stop the Bus Hoster?", 3), Shown)
                 Assert.True(main.IsDisposed)
             End Sub)
    End Sub
End Class
