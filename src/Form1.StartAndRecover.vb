' Starts the hosting form, restores saved preferences, and drives the game's opening, registration
' and recovery through the Dapi chat calls. Form1_Load starts Dapi and, only if DapiIsVZThere
' reports the client, loads the card images and copies My.Settings into Form1 fields and
' Form3/Form5 controls; otherwise it sets WorldNotFound and closes. Starting a game or recovering
' from the StopTheBus.rbu backup enables the round buttons, and the registration routines use
' eachRound to decide whether registrations are still open. Timer1 counts lblTime down and, in
' auto mode, calls CheckSends and CheckSends2. Form-level fields such as TalkDelay, AutoActive,
' AutoCountdown and eachRound carry the shared state between these handlers.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dapi must be started before DapiIsVZThere is asked, and everything else in the load depends
    ''' on that answer.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sCaptionName As String = "ProgramName"
        DapiStart(sCaptionName) 'initialize the dapi
        ' Images and settings load only when the client is found; the Else branch sets
        ' WorldNotFound so FormClosing skips its save and exit prompt.
        If DapiIsVZThere() Then
            'load the card images
            redBack = My.Resources.redBack
            blueBack = My.Resources.blueBack
            ' Face images go into fields named by suit letter (c, d, h, s) followed by rank, with
            ' t for ten, 52 in all beside the two backs.
            ca = My.Resources.AceOfClubs
            da = My.Resources.AceOfDiamonds
            ha = My.Resources.AceOfHearts
            sa = My.Resources.AceOfSpades
            c8 = My.Resources.EightOfClubs
            d8 = My.Resources.EightOfDiamonds
            h8 = My.Resources.EightOfHearts
            s8 = My.Resources.EightOfSpades
            c5 = My.Resources.FiveOfClubs
            d5 = My.Resources.FiveOfDiamonds
            h5 = My.Resources.FiveOfHearts
            s5 = My.Resources.FiveOfSpades
            c4 = My.Resources.FourOfClubs
            d4 = My.Resources.FourOfDiamonds
            h4 = My.Resources.FourOfHearts
            s4 = My.Resources.FourOfSpades
            cj = My.Resources.JackOfClubs
            dj = My.Resources.JackOfDiamonds
            hj = My.Resources.JackOfHearts
            sj = My.Resources.JackOfSpades
            ck = My.Resources.KingOfClubs
            dk = My.Resources.KingOfDiamonds
            hk = My.Resources.KingOfHearts
            sk = My.Resources.KingOfSpades
            c9 = My.Resources.NineOfClubs
            d9 = My.Resources.NineOfDiamonds
            h9 = My.Resources.NineOfHearts
            s9 = My.Resources.NineOfSpades
            cq = My.Resources.QueenOfClubs
            dq = My.Resources.QueenOfDiamonds
            hq = My.Resources.QueenOfHearts
            sq = My.Resources.QueenOfSpades
            c7 = My.Resources.SevenOfClubs
            d7 = My.Resources.SevenOfDiamonds
            h7 = My.Resources.SevenOfHearts
            s7 = My.Resources.SevenOfSpades
            c6 = My.Resources.SixOfClubs
            d6 = My.Resources.SixOfDiamonds
            h6 = My.Resources.SixOfHearts
            s6 = My.Resources.SixOfSpades
            ct = My.Resources.TenOfClubs
            dt = My.Resources.TenOfDiamonds
            ht = My.Resources.TenOfHearts
            st = My.Resources.TenOfSpades
            c3 = My.Resources.ThreeOfClubs
            d3 = My.Resources.ThreeOfDiamonds
            h3 = My.Resources.ThreeOfHearts
            s3 = My.Resources.ThreeOfSpades
            c2 = My.Resources.TwoOfClubs
            d2 = My.Resources.TwoOfDiamonds
            h2 = My.Resources.TwoOfHearts
            s2 = My.Resources.TwoOfSpades

            'Put Preferences into forms
            ToolTip1.SetToolTip(btnMacro1, My.Settings.MacroOne)
            ' Each macro button's tooltip shows the saved macro text for that button.
            ToolTip1.SetToolTip(btnMacro2, My.Settings.MacroTwo)
            ToolTip1.SetToolTip(btnMacro3, My.Settings.MacroThree)
            ToolTip1.SetToolTip(btnMacro4, My.Settings.MacroFour)
            ToolTip1.SetToolTip(btnMacro5, My.Settings.MacroFive)
            ToolTip1.SetToolTip(btnMacro6, My.Settings.MacroSix)
            ToolTip1.SetToolTip(btnMacro7, My.Settings.MacroSeven)
            ToolTip1.SetToolTip(btnMacro8, My.Settings.MacroEight)
            ToolTip1.SetToolTip(btnMacro9, My.Settings.MacroNine)
            'set forms numbers and preferences
            Form3.NumericUpDownRounds.Value = My.Settings.Rounds
            ' Each numeric preference is copied both into its Form3 control and into the matching
            ' Form1 field, so the settings dialog and the running game start from the same value.
            numRounds = My.Settings.Rounds
            lblRounds.Text = numRounds
            Form3.NumericUpDownTalkDelay.Value = My.Settings.TalkDelay
            TalkDelay = My.Settings.TalkDelay
            Form3.NumericUpDownESPDelay.Value = My.Settings.ESPDelay
            ESPDelay = My.Settings.ESPDelay
            Form3.NumericUpDownPooferSpin.Value = My.Settings.PooferSpin
            PooferSpin = My.Settings.PooferSpin
            ' TimerCancelESPMail takes PooferSpin directly as its interval, which a Windows Forms
            ' timer reads in milliseconds.
            TimerCancelESPMail.Interval = PooferSpin

            ' The Form3 combo boxes get the saved strings as they are; elsewhere AutoActive and
            ' AlwaysOnTop are compared against exactly "Yes" and "No".
            Form3.ComboBoxTimerEnabled.Text = My.Settings.TimerEnabled
            Form3.ComboBoxAlwaysOnTop.Text = My.Settings.AlwaysOnTop
            Form3.ComboBoxAutoCountdown.Text = My.Settings.AutoCountEnabled
            Form3.NumericUpDownAutoCountdown.Value = My.Settings.AutoCount
            Form5.TextBoxTotalJackpotAmount.Text = My.Settings.JackpotTotal

            ' Jackpot and tiebreaker menus stay off until a game is started or recovered.
            JackpotToolStripMenuItem.Enabled = False
            TiebreakerToolStripMenuItem.Enabled = False

            AutoCountdown = My.Settings.AutoCount
            AutoActive = My.Settings.AutoCountEnabled

            ' A value other than "Yes" or "No" leaves the pause menu in its designer state.
            If AutoActive = "Yes" Then
                PauseAndResumeToolStripMenuItem.Enabled = True
            End If
            If AutoActive = "No" Then
                PauseAndResumeToolStripMenuItem.Enabled = False
            End If

            'move form to saved spot
            Me.Location = New Point(My.Settings.WindowPosition.X, My.Settings.WindowPosition.Y)
            'Set the Always On Top to on/off
            If My.Settings.AlwaysOnTop = "Yes" Then
                Me.TopMost = True
                Me.AlwaysOnTopToolStripMenuItem.Checked = True
            ElseIf My.Settings.AlwaysOnTop = "No" Then
                Me.TopMost = False
                Me.AlwaysOnTopToolStripMenuItem.Checked = False
            End If
            ' Before any game exists only Start and Recover are usable, and every round and
            ' listing button is disabled.
            btnStartGame.Enabled = True
            btnStartGame.Select()
            btnNextRound.Enabled = False
            btnAskForRegisters.Enabled = False
            btnGetRegisters.Enabled = False
            btnCheckSends.Enabled = False
            btnList3OfaKind.Enabled = False
            btnListLostToken.Enabled = False
            btnDPCaller.Enabled = False
            btnDPWinners.Enabled = False
            btnListScores.Enabled = False
            btnListPlayers.Enabled = False
            RecoverToolStripMenuItem.Enabled = True
            'update player list
            ListView1.Columns(0).Text = "Players " & ListView1.Items.Count
        Else


            ' Without the client no game can be hosted, so the user is told and the form closes.
            Dim message As String = "World Client is not running!"
            Dim caption As String = "World Client not found!"
            Dim buttons As MessageBoxButtons = MessageBoxButtons.OK
            Dim result As DialogResult

            result = MessageBox.Show(message, caption,
                                     buttons,
                                     MessageBoxIcon.Exclamation)
            ' Must be set before Close so FormClosing skips saving the window position and the
            ' exit prompt.
            WorldNotFound = True
            Me.Close()

        End If
    End Sub

    Private Sub Form1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If WorldNotFound = True Then

        Else
            ' Position and settings are saved before the question, so they are kept even if the
            ' user answers No.
            My.Settings.WindowPosition = New Point(Me.Location.X, Me.Location.Y) 'save window location
            My.Settings.Save()

            Dim message As String = "Are you sure you want to exit Stop the Bus Hoster?"
            Dim caption As String = "Exit Stop the Bus Hoster?"
            Dim buttons As MessageBoxButtons = MessageBoxButtons.YesNo
            Dim result As DialogResult

            result = MessageBox.Show(message, caption,
                                     buttons,
                                     MessageBoxIcon.Question)

            ' No cancels the close; Yes stops Dapi, then hides NotifyIcon1 before disposing it so
            ' its tray icon is removed.
            If result = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                DapiStop()
                'destroy the dapi
                NotifyIcon1.Visible = False
                NotifyIcon1.Dispose()
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub AboutStopTheBusToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutStopTheBusToolStripMenuItem.Click
        ' Both About menu items open the same Form2 as a modal dialog.
        Form2.ShowDialog()
    End Sub

    Private Sub AboutStopTheBusToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AboutStopTheBusToolStripMenuItem1.Click
        Form2.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Both Exit items go through Form1_FormClosing, so the confirmation prompt still applies.
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub RecoverToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RecoverToolStripMenuItem.Click
        ' Rebuilds the player list from StopTheBus.rbu in the application folder; each line is
        ' passed through DecryptSpin and split on '|', and row(0) to row(13) are read, so every
        ' line needs 14 fields.
        DapiSpeak("** Stop the Bus Hoster v1.03 by Jane Doe **", 5000)
        Delay(TalkDelay)
        DapiSpeak("Recovering the Game of Stop the Bus... ", 5000)
        Delay(2)
        ' The list is emptied first so recovered rows replace the current ones instead of joining
        ' them.
        ListView1.Items.Clear()
        Try
            Using reader As New StreamReader(Application.StartupPath & "\StopTheBus.rbu")
                Dim encryptline As String = ""
                Dim decryptline As String = ""
                ' Peek returns -1 at end of file, so the loop reads until the last line.
                Do While reader.Peek <> -1
                    encryptline = reader.ReadLine
                    decryptline = DecryptSpin(encryptline)
                    Dim lvi As New ListViewItem
                    ' Example: a line decrypting to fourteen '|'-separated fields gives the name
                    ' in row(0), the round in row(3) and the deck data in row(12).
                    Dim row As String() = decryptline.Split(New Char() {"|"c})
                    'place the lines back into in the list view, players name in item(0)
                    lvi.Text = row(0)
                    ListView1.Items.Add(lvi)
                    lvi.SubItems.Add(row(1)) 'players bus fare tokens in subitem(1)
                    lvi.SubItems.Add(row(2)) 'players total points in subitem(2)
                    lvi.SubItems.Add(row(3)) 'players last round dealt in subitem(3)
                    ' Every line overwrites lblRound, so the round in the last line read becomes
                    ' the current round.
                    lblRound.Text = row(3)
                    lvi.SubItems.Add(row(4)) 'players cards
                    lvi.SubItems.Add(row(5)) 'players 3-of-a-kind this round
                    lvi.SubItems.Add(row(6)) 'players last spin sent
                    lvi.SubItems.Add(row(7)) 'players sent in results
                    lvi.SubItems.Add(row(8)) 'players stopped the bus
                    lvi.SubItems.Add(row(9)) 'round's last character
                    lvi.SubItems.Add(row(10)) 'players three round cards

                    lvi.SubItems.Add(row(11)) 'players points this round
                    ' Field 12 is not a list column: it is passed to a new DeckOfCards stored in
                    ' dicPlayerDeck under the player's name, so field 13 fills this subitem
                    ' instead.
                    lvi.SubItems.Add(row(13)) 'players 3-of-a-kind total
                    dicPlayerDeck.Add(row(0), New DeckOfCards(row(12)))
                Loop
            End Using
        Catch ex As Exception
            ' Any failure, such as a missing file or a line with too few fields, ends the recovery
            ' here, before Start and Recover are switched off.
            MessageBox.Show("Error reading file." & ex.Message)
            Exit Sub
        End Try
        ' These controls are set only when the file was read without error.
        btnStartGame.Enabled = False
        RecoverToolStripMenuItem.Enabled = False
        btnNextRound.Enabled = True
        btnNextRound.Text = "Next Round"
        btnNextRound.Select()
        btnAskForRegisters.Enabled = True
        btnGetRegisters.Enabled = True
        btnCheckSends.Enabled = True
        btnList3OfaKind.Enabled = True
        btnListLostToken.Enabled = True
        btnDPCaller.Enabled = True
        btnDPWinners.Enabled = True
        btnListScores.Enabled = True
        btnListPlayers.Enabled = True
        'set round counter to current round
        intRound = Convert.ToInt32(lblRound.Text)
        eachRound = Convert.ToInt32(lblRound.Text)

        JackpotToolStripMenuItem.Enabled = True
        TiebreakerToolStripMenuItem.Enabled = True
        ' The jackpot total and DP winners come from settings, not from the backup file.
        Form5.TextBoxTotalJackpotAmount.Text = My.Settings.JackpotTotal
        dpWinners = My.Settings.DPWinners

        ' ListView sorting orders items by their Text, which here is the player name.
        ListView1.Sorting = SortOrder.Ascending 'Sort the items
        'update player list
        ListView1.Columns(0).Text = "Players " & ListView1.Items.Count

        If AutoActive = "Yes" Then
            PauseAndResumeToolStripMenuItem.Enabled = True
        End If
        If AutoActive = "No" Then
            PauseAndResumeToolStripMenuItem.Enabled = False
        End If
        StopTheBusLastCharacter = My.Settings.LastCharacter

        ' Both timers are left stopped after recovery, and the ESP timer interval is reloaded from
        ' the saved PooferSpin.
        Timer1.Enabled = False
        TimerCancelESPMail.Enabled = False
        TimerCancelESPMail.Interval = My.Settings.PooferSpin
        DapiSpeak("Recovery Successful!", 5000)
    End Sub

    'auto countdown decrement
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' lblTime.Text - 1 relies on implicit string-to-number conversion, and the result is
        ' written back as text. In auto mode with AutoCountdown 30, ticks go 29, 28 and so on; at
        ' 15 CheckSends runs, and at 5 the rest of the count is spoken one second apart, the timer
        ' stops, lblTime becomes 0 and CheckSends2 runs.
        If AutoActive = "Yes" Then
            lblTime.Text = lblTime.Text - 1
            If lblTime.Text = 15 Then
                CheckSends()
            End If
            If lblTime.Text = 5 Then
                DapiSpeak("* Auto Countdown 5... *", 5000)
                Delay(1)
                DapiSpeak("* 4 *", 5000)
                Delay(1)
                DapiSpeak("* 3 *", 5000)
                Delay(1)
                DapiSpeak("* 2 *", 5000)
                Delay(1)
                DapiSpeak("* 1 *", 5000)
                Delay(1)
                ' Stopping Timer1 here means no further ticks arrive once the countdown has ended.
                Timer1.Stop()
                lblTime.Text = 0
                DapiSpeak("* Times Up! *", 5000)
                Delay(0.5)
                CheckSends2()
            End If
        Else
            ' Outside auto mode the label keeps cycling: after 0 the next tick gives -1, which is
            ' reset to AutoCountdown, so the timer never stops on its own.
            lblTime.Text = lblTime.Text - 1
            If lblTime.Text = -1 Then
                lblTime.Text = AutoCountdown
            End If
        End If
    End Sub
    'Always on Top Form
    Private Sub AlwaysOnTopToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlwaysOnTopToolStripMenuItem.Click
        ' The menu check, TopMost and the saved "Yes"/"No" change together and are saved at once,
        ' so the next Form1_Load restores the same state.
        If AlwaysOnTopToolStripMenuItem.Checked = False Then
            AlwaysOnTopToolStripMenuItem.Checked = True
            Me.TopMost = True
            My.Settings.AlwaysOnTop = "Yes"
            My.Settings.Save()
        Else
            AlwaysOnTopToolStripMenuItem.Checked = False
            Me.TopMost = False
            My.Settings.AlwaysOnTop = "No"
            My.Settings.Save()
        End If

    End Sub

    Private Sub btnStartGame_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnStartGame.MouseClick
        ' Delays are reread from settings so changes made in Form3 since load apply to this game.
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        RecoverToolStripMenuItem.Enabled = False
        btnStartGame.Enabled = False
        btnNextRound.Enabled = False
        btnAskForRegisters.Enabled = True
        btnGetRegisters.Enabled = True
        btnCheckSends.Enabled = False
        btnList3OfaKind.Enabled = False
        btnListLostToken.Enabled = False
        btnDPCaller.Enabled = True
        btnDPWinners.Enabled = True
        btnListScores.Enabled = True
        btnListPlayers.Enabled = True
        btnGetRegisters.Select()
        JackpotToolStripMenuItem.Enabled = True
        TiebreakerToolStripMenuItem.Enabled = True
        ' Starting a new game clears the saved jackpot total, whereas recovery keeps it.
        My.Settings.JackpotTotal = 0
        My.Settings.Save()
        Form5.TextBoxTotalJackpotAmount.Text = My.Settings.JackpotTotal

        DapiSpeak("** Stop the Bus Hoster v1.03 by Jane Doe **", 5000)
        Delay(TalkDelay)
        DapiSpeak("** Welcome to the Game of Stop the Bus **", 5000)
        Delay(TalkDelay)

        'read host name out of the chat window

        Dim buffer As String = New String(Chr(0), 32678)
        ' DapiGetText is given a buffer of 32678 null characters and its length; the returned chat
        ' text goes into RichTextBox1 so it can be walked through its Lines.
        RichTextBox1.Text = DapiGetText(buffer, Len(buffer), 5000)
        Dim line As String
        Dim nameAndText As String()
        Dim speaker As String
        Dim keyword As String = "** Welcome to the Game of Stop the Bus **"
        Dim position As Integer
        Dim lastLine = RichTextBox1.Lines.Length - 1
        ' Scanning runs from the newest chat line back, so the latest welcome line decides the
        ' host. Host is always set from speaker, so the comparison always holds and the
        ' loop stops at the first match found.
        For i = lastLine To 0 Step -1
            line = RichTextBox1.Lines(i)
            'search the line for a keyword. If it contains the keyword, get the host name.
            position = line.IndexOf(keyword)
            If position <> -1 Then
                'get the host name
                nameAndText = line.Split(New Char() {":"c})
                ' The host is whatever precedes the first colon of the matching chat line, so
                ' "HostA: ** Welcome to the Game of Stop the Bus **" gives "HostA".
                speaker = nameAndText(0)
                Dim host As String = speaker
                ' Only this start path stores the host name in settings.
                My.Settings.HostName = host
                My.Settings.Save()
                DapiSpeak("Your Host is " & host, 5000)
                Delay(TalkDelay)
                If speaker = host Then
                    Exit For
                End If
            End If
        Next

        ' Registration stays open until round 5; AskRegisters and btnAskForRegisters_MouseClick
        ' enforce this with eachRound.
        DapiSpeak("** Please Register Your Stop the Bus Card Now **", 5000)
        If AutoActive = "Yes" Then
            Delay(TalkDelay)
            DapiSpeak("* Auto Countdown is Set at " & AutoCountdown & " Seconds *", 5000)
        End If
        Delay(TalkDelay)
        DapiSpeak("Registers Close at Round 5", 5000)
    End Sub

    ''' <summary>
    ''' Re-announces the game and, depending on eachRound, either reopens registration or says it is
    ''' closed; the host found in chat is announced but not saved.
    ''' </summary>
    Private Sub btnAskForRegisters_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnAskForRegisters.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        DapiSpeak("** Welcome to the Game of Stop the Bus **", 5000)
        Delay(TalkDelay)

        'read host name out of the chat window
        Dim buffer As String = New String(Chr(0), 32678)
        RichTextBox1.Text = DapiGetText(buffer, Len(buffer), 5000)
        Dim line As String
        Dim nameAndText As String()
        Dim speaker As String
        Dim keyword As String = "** Welcome to the Game of Stop the Bus **"
        Dim position As Integer
        Dim lastLine = RichTextBox1.Lines.Length - 1
        btnGetRegisters.Select()
        For i = lastLine To 0 Step -1
            line = RichTextBox1.Lines(i)
            'search the line for a keyword. If it contains the keyword, get the host name.
            position = line.IndexOf(keyword)
            If position <> -1 Then
                'get the host name
                nameAndText = line.Split(New Char() {":"c})
                speaker = nameAndText(0)
                Dim host As String = speaker
                ' Below round 5 the host is named in chat; from round 5 on the scan still runs but
                ' says nothing.
                If eachRound < 5 Then
                    DapiSpeak("Your Host is " & host, 5000)
                    Delay(TalkDelay)
                End If
                If speaker = host Then
                    Exit For
                End If
            End If
        Next

        ' Example: eachRound 4 keeps both register buttons enabled and asks for cards; eachRound 5
        ' disables btnGetRegisters and announces that registers are closed.
        If eachRound < 5 Then
            btnAskForRegisters.Enabled = True
            btnGetRegisters.Enabled = True
            btnGetRegisters.Select()
            DapiSpeak("** Please Register Your Stop the Bus Card Now **", 5000)
            If AutoActive = "Yes" Then
                Delay(TalkDelay)
                DapiSpeak("* Auto Countdown is Set at " & AutoCountdown & " Seconds *", 5000)
            End If
            Delay(TalkDelay)
            DapiSpeak("Registers Close at Round 5", 5000)
        Else
            ' btnAskForRegisters stays enabled in both branches so the welcome can be repeated
            ' after registration closes.
            btnAskForRegisters.Enabled = True
            btnGetRegisters.Enabled = False
            If AutoActive = "Yes" Then
                DapiSpeak("* Auto Countdown is Set at " & AutoCountdown & " Seconds *", 5000)
                Delay(TalkDelay)
            End If
            DapiSpeak("Registers are Closed", 5000)
        End If
    End Sub

    'ask for registers
    Sub AskRegisters()
        ' Runs the same sequence as btnAskForRegisters_MouseClick, but can be called from code
        ' without a click.
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        DapiSpeak("** Welcome to the Game of Stop the Bus **", 5000)
        Delay(TalkDelay)

        'read host name out of the chat window
        Dim buffer As String = New String(Chr(0), 32678)
        RichTextBox1.Text = DapiGetText(buffer, Len(buffer), 5000)
        Dim line As String
        Dim nameAndText As String()
        Dim speaker As String
        Dim keyword As String = "** Welcome to the Game of Stop the Bus **"
        Dim position As Integer
        Dim lastLine = RichTextBox1.Lines.Length - 1
        btnGetRegisters.Select()
        For i = lastLine To 0 Step -1
            line = RichTextBox1.Lines(i)
            'search the line for a keyword. If it contains the keyword, get the host name.
            position = line.IndexOf(keyword)
            If position <> -1 Then
                'get the host name
                nameAndText = line.Split(New Char() {":"c})
                speaker = nameAndText(0)
                Dim host As String = speaker
                If eachRound < 5 Then
                    DapiSpeak("Your Host is " & host, 5000)
                    Delay(TalkDelay)
                End If
                If speaker = host Then
                    Exit For
                End If
            End If
        Next


        ' The same round-5 cutoff as the button handler, so both paths close registration at the
        ' same point.
        If eachRound < 5 Then
            btnAskForRegisters.Enabled = True
            btnGetRegisters.Enabled = True
            btnGetRegisters.Select()
            DapiSpeak("** Please Register Your Stop the Bus Card Now **", 5000)
            If AutoActive = "Yes" Then
                Delay(TalkDelay)
                DapiSpeak("* Auto Countdown is Set at " & AutoCountdown & " Seconds *", 5000)
            End If
            Delay(TalkDelay)
            DapiSpeak("Registers Close at Round 5", 5000)
        Else
            btnAskForRegisters.Enabled = True
            btnGetRegisters.Enabled = False
            If AutoActive = "Yes" Then
                DapiSpeak("* Auto Countdown is Set at " & AutoCountdown & " Seconds *", 5000)
                Delay(TalkDelay)
            End If
            DapiSpeak("Registers are Closed", 5000)
        End If
    End Sub
End Class
