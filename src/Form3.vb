''' <summary>
''' Settings dialog: on load it fills its spinners and combo boxes from My.Settings, and on save it
''' writes each value back to My.Settings, copies it into shared variables read elsewhere, and
''' applies some directly to Form1's controls before persisting and closing. Cancel just closes, so
''' nothing is written.
''' </summary>
Public Class Form3
    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        ' Each value goes both to My.Settings and to a variable other code reads, so both must be
        ' updated together.
        My.Settings.Rounds = CInt(NumericUpDownRounds.Value)
        numRounds = CInt(NumericUpDownRounds.Value)
        Form1.lblRounds.Text = numRounds

        My.Settings.TalkDelay = CDbl(NumericUpDownTalkDelay.Value)
        TalkDelay = CDbl(NumericUpDownTalkDelay.Value)

        My.Settings.ESPDelay = CDbl(NumericUpDownESPDelay.Value)
        ESPDelay = CDbl(NumericUpDownESPDelay.Value)

        My.Settings.PooferSpin = CInt(NumericUpDownPooferSpin.Value)
        PooferSpin = CInt(NumericUpDownPooferSpin.Value)
        ' The spin value also becomes TimerCancelESPMail's interval in milliseconds, taking effect
        ' immediately, so 500 gives a 500 ms tick.
        Form1.TimerCancelESPMail.Interval = CInt(NumericUpDownPooferSpin.Value)

        My.Settings.TopNumPlayers = CInt(NumericUpDownTopPlayers.Value)
        TopNumPlayers = CInt(NumericUpDownTopPlayers.Value)

        My.Settings.AutoCount = CInt(NumericUpDownAutoCountdown.Value)
        AutoCountdown = CInt(NumericUpDownAutoCountdown.Value)

        My.Settings.AutoCountEnabled = ComboBoxAutoCountdown.Text
        AutoActive = ComboBoxAutoCountdown.Text

        My.Settings.TimerEnabled = ComboBoxTimerEnabled.Text
        ' Only the exact texts "Yes" or "No" change the labels; any other text is still saved but
        ' leaves them as they were.
        If ComboBoxTimerEnabled.Text = "Yes" Then
            Form1.lblTimer.Enabled = True
            Form1.lblTime.Enabled = True

        ElseIf ComboBoxTimerEnabled.Text = "No" Then
            Form1.lblTimer.Enabled = False
            Form1.lblTime.Enabled = False
        End If

        My.Settings.AlwaysOnTop = ComboBoxAlwaysOnTop.Text
        If ComboBoxAlwaysOnTop.Text = "Yes" Then
            Form1.TopMost = True
            Form1.AlwaysOnTopToolStripMenuItem.Checked = True

        ElseIf ComboBoxAlwaysOnTop.Text = "No" Then
            Form1.TopMost = False
            Form1.AlwaysOnTopToolStripMenuItem.Checked = False
        End If

        ' As with the timer, text other than "Yes" or "No" leaves the menu item's enabled state
        ' unchanged.
        If AutoActive = "Yes" Then
            Form1.PauseAndResumeToolStripMenuItem.Enabled = True
        End If

        If AutoActive = "No" Then
            Form1.PauseAndResumeToolStripMenuItem.Enabled = False
        End If
        ' Without Save the new values last only for this run.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub btnCancelSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSettings.Click
        Me.Close()
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnSaveSettings.Select()
        ' A stored value outside a spinner's Minimum to Maximum range makes the Value assignment
        ' throw.
        NumericUpDownRounds.Value = My.Settings.Rounds
        NumericUpDownTalkDelay.Value = CDec(My.Settings.TalkDelay)
        NumericUpDownESPDelay.Value = CDec(My.Settings.ESPDelay)
        NumericUpDownPooferSpin.Value = My.Settings.PooferSpin
        NumericUpDownTopPlayers.Value = My.Settings.TopNumPlayers
        NumericUpDownAutoCountdown.Value = My.Settings.AutoCount
        ComboBoxAutoCountdown.Text = My.Settings.AutoCountEnabled
        ComboBoxTimerEnabled.Text = My.Settings.TimerEnabled
        ComboBoxAlwaysOnTop.Text = My.Settings.AlwaysOnTop
    End Sub
End Class
