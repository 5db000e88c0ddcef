''' <summary>
''' Lets the user edit nine stored text macros, one at a time, in a rich text box and save them to
''' the application's user settings. A numeric up-down picks the slot. Its change handler loads that
''' slot's saved text and writes "Macro N" into the label. The save handler reads that label back to
''' decide which setting to overwrite, so the label text is the shared state linking loading and
''' saving. Saving also updates a matching macroN variable and the tooltip of the corresponding
''' button on Form1, while symbol buttons append special characters to the text being edited.
''' </summary>
Public Class Form4
    'Initializes the settings to the macro settings
    Private Sub Form4_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblMacro.Text = "Macro " & NumericUpDownMacro.Value
        RichTextBoxMacros.Focus()
        ' Setting Value to 1 raises ValueChanged only if the value was different, so the explicit
        ' clear and reload below make sure slot 1 is shown even when the up-down already reads 1.
        NumericUpDownMacro.Value = 1
        RichTextBoxMacros.Clear()
        lblMacro.Text = "Macro 1"
        RichTextBoxMacros.Text = My.Settings.MacroOne
    End Sub

    ''' <summary>
    ''' Each of these nine click handlers repeats one branch of the ValueChanged handler: it sets
    ''' the label that the save handler matches on, then loads that slot's saved text. It does not
    ''' touch the up-down, so the up-down can show a different number from the slot being edited.
    ''' </summary>
    Private Sub btnMacro1_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 1"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroOne
    End Sub

    Private Sub btnMacro2_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 2"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroTwo
    End Sub

    Private Sub btnMacro3_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 3"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroThree
    End Sub

    Private Sub btnMacro4_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 4"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroFour
    End Sub

    Private Sub btnMacro5_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 5"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroFive
    End Sub

    Private Sub btnMacro6_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 6"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroSix
    End Sub

    Private Sub btnMacro7_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 7"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroSeven
    End Sub

    Private Sub btnMacro8_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 8"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroEight
    End Sub

    Private Sub btnMacro9_Click(sender As System.Object, e As System.EventArgs)
        lblMacro.Text = "Macro 9"
        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroNine
    End Sub

    'When the save macro button is clicked, save the settings in the memory
    Private Sub btnSaveMacro_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveMacro.Click
        ' The label, not the up-down, decides which setting is written. Exactly one of these
        ' string checks matches when the label reads "Macro 1" through "Macro 9", and any other
        ' label text saves nothing. Changing the label wording where slots are loaded must be
        ' matched here.
        If lblMacro.Text = "Macro 1" Then
            My.Settings.MacroOne = RichTextBoxMacros.Text
            ' Copies the new text into macro1 so code using that variable sees the edit without
            ' rereading the settings.
            macro1 = My.Settings.MacroOne
            ' Save writes the user settings to storage so the macro survives a restart; without it
            ' the change would last only for this session.
            My.Settings.Save()
            ' Form1 here is the default form instance, so the tooltip on its first macro button
            ' now shows the saved text. The later branches follow the same four steps for slots 2
            ' to 9.
            Form1.ToolTip1.SetToolTip(Form1.btnMacro1, My.Settings.MacroOne)
        End If
        If lblMacro.Text = "Macro 2" Then
            My.Settings.MacroTwo = RichTextBoxMacros.Text
            macro2 = My.Settings.MacroTwo
            My.Settings.Save()
            Form1.ToolTip1.SetToolTip(Form1.btnMacro2, My.Settings.MacroTwo)
        End If
        If lblMacro.Text = "Macro 3" Then
            My.Settings.MacroThree = RichTextBoxMacros.Text
            macro3 = My.Settings.MacroThree
            My.Settings.Save()
            Form1.ToolTip1.SetToolTip(Form1.btnMacro3, My.Settings.MacroThree)
        End If
        If lblMacro.Text = "Macro 4" Then
            My.Settings.MacroFour = RichTextBoxMacros.Text
            macro4 = My.Settings.MacroFour
            My.Settings.Save()
            Form1.ToolTip1.SetToolTip(Form1.btnMacro4, My.Settings.MacroFour)
        End If
        If lblMacro.Text = "Macro 5" Then
            My.Settings.MacroFive = RichTextBoxMacros.Text
            macro5 = My.Settings.MacroFive
            My.Settings.Save()
            Form1.ToolTip1.SetToolTip(Form1.btnMacro5, My.Settings.MacroFive)
        End If
        If lblMacro.Text = "Macro 6" Then
            My.Settings.MacroSix = RichTextBoxMacros.Text
            macro6 = My.Settings.MacroSix
            My.Settings.Save()
            Form1.ToolTip1.SetToolTip(Form1.btnMacro6, My.Settings.MacroSix)
        End If
        If lblMacro.Text = "Macro 7" Then
            My.Settings.MacroSeven = RichTextBoxMacros.Text
            macro7 = My.Settings.MacroSeven
            My.Settings.Save()
            Form1.ToolTip1.SetToolTip(Form1.btnMacro7, My.Settings.MacroSeven)
        End If
        If lblMacro.Text = "Macro 8" Then
            My.Settings.MacroEight = RichTextBoxMacros.Text
            macro8 = My.Settings.MacroEight
            My.Settings.Save()
            Form1.ToolTip1.SetToolTip(Form1.btnMacro8, My.Settings.MacroEight)
        End If
        If lblMacro.Text = "Macro 9" Then
            My.Settings.MacroNine = RichTextBoxMacros.Text
            macro9 = My.Settings.MacroNine
            My.Settings.Save()
            Form1.ToolTip1.SetToolTip(Form1.btnMacro9, My.Settings.MacroNine)
        End If
    End Sub

    'Changes the macro settings based on the numerical value that the NumericUpDown's value
    Private Sub NumericUpDownMacro_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDownMacro.ValueChanged
        ' Value is a Decimal and each check compares it with a whole number, so only 1 through 9
        ' load a slot. For example, moving from 3 to 4 runs only the fourth branch, replacing the
        ' box text with MacroFour and setting the label to "Macro 4". A value outside 1 to 9
        ' leaves both the box and the label unchanged.
        If NumericUpDownMacro.Value = 1 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 1"
            RichTextBoxMacros.Text = My.Settings.MacroOne
        End If
        If NumericUpDownMacro.Value = 2 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 2"
            RichTextBoxMacros.Text = My.Settings.MacroTwo
        End If
        If NumericUpDownMacro.Value = 3 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 3"
            RichTextBoxMacros.Text = My.Settings.MacroThree
        End If
        If NumericUpDownMacro.Value = 4 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 4"
            RichTextBoxMacros.Text = My.Settings.MacroFour
        End If
        If NumericUpDownMacro.Value = 5 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 5"
            RichTextBoxMacros.Text = My.Settings.MacroFive
        End If
        If NumericUpDownMacro.Value = 6 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 6"
            RichTextBoxMacros.Text = My.Settings.MacroSix
        End If
        If NumericUpDownMacro.Value = 7 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 7"
            RichTextBoxMacros.Text = My.Settings.MacroSeven
        End If
        If NumericUpDownMacro.Value = 8 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 8"
            RichTextBoxMacros.Text = My.Settings.MacroEight
        End If
        If NumericUpDownMacro.Value = 9 Then
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 9"
            RichTextBoxMacros.Text = My.Settings.MacroNine
        End If
    End Sub

    Private Sub btnFace2_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace2.MouseClick
        ' Assigning the whole Text puts the symbol at the end whatever the caret position and
        ' drops any rich formatting to plain text. The addition is not stored until the save
        ' button is pressed. The other symbol buttons below work the same way with different
        ' characters.
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "°"
    End Sub

    Private Sub btnFace3_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace3.MouseClick
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "³"
    End Sub

    Private Sub btnFace4_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace4.MouseClick
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "±"
    End Sub

    Private Sub btnFace5_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace5.MouseClick
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "²"
    End Sub

    Private Sub btnFace6_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace6.MouseClick
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "µ"
    End Sub

    Private Sub btnFace7_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace7.MouseClick
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "·"
    End Sub

    Private Sub btnFace8_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace8.MouseClick
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "¸"
    End Sub

    Private Sub btnFace10_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace10.MouseClick
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "´"
    End Sub

    Private Sub btnFace11_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnFace11.MouseClick
        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "¶"
    End Sub

    Private Sub btnExitSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnExitSettings.Click
        ' Closing does not go through the save handler, so text edited since the last save is not
        ' written to the settings.
        Me.Close()
    End Sub
End Class
