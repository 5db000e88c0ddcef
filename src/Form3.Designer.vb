<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.NumericUpDownPooferSpin = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxAutoCountdown = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDownAutoCountdown = New System.Windows.Forms.NumericUpDown()
        Me.lblAutoCountdown = New System.Windows.Forms.Label()
        Me.NumericUpDownESPDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDownTopPlayers = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxAlwaysOnTop = New System.Windows.Forms.ComboBox()
        Me.lblAlwaysOnTop = New System.Windows.Forms.Label()
        Me.ComboBoxTimerEnabled = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownTalkDelay = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownRounds = New System.Windows.Forms.NumericUpDown()
        Me.lblTimerEnabled = New System.Windows.Forms.Label()
        Me.lblTalkDelay = New System.Windows.Forms.Label()
        Me.lblNumberOfRounds = New System.Windows.Forms.Label()
        Me.btnCancelSettings = New System.Windows.Forms.Button()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        CType(Me.NumericUpDownPooferSpin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownAutoCountdown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownESPDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownTopPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownTalkDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRounds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDownPooferSpin
        '
        Me.NumericUpDownPooferSpin.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownPooferSpin.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownPooferSpin.Location = New System.Drawing.Point(126, 99)
        Me.NumericUpDownPooferSpin.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NumericUpDownPooferSpin.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownPooferSpin.Name = "NumericUpDownPooferSpin"
        Me.NumericUpDownPooferSpin.ReadOnly = True
        Me.NumericUpDownPooferSpin.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownPooferSpin.TabIndex = 34
        Me.NumericUpDownPooferSpin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownPooferSpin.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 13)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Poofer Spin (100 = 1)"
        '
        'ComboBoxAutoCountdown
        '
        Me.ComboBoxAutoCountdown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAutoCountdown.FormattingEnabled = True
        Me.ComboBoxAutoCountdown.Items.AddRange(New Object() {"Yes", "No"})
        Me.ComboBoxAutoCountdown.Location = New System.Drawing.Point(126, 186)
        Me.ComboBoxAutoCountdown.Name = "ComboBoxAutoCountdown"
        Me.ComboBoxAutoCountdown.Size = New System.Drawing.Size(53, 21)
        Me.ComboBoxAutoCountdown.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Auto Count Enabled"
        '
        'NumericUpDownAutoCountdown
        '
        Me.NumericUpDownAutoCountdown.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownAutoCountdown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownAutoCountdown.Location = New System.Drawing.Point(126, 157)
        Me.NumericUpDownAutoCountdown.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.NumericUpDownAutoCountdown.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDownAutoCountdown.Name = "NumericUpDownAutoCountdown"
        Me.NumericUpDownAutoCountdown.ReadOnly = True
        Me.NumericUpDownAutoCountdown.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownAutoCountdown.TabIndex = 36
        Me.NumericUpDownAutoCountdown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownAutoCountdown.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'lblAutoCountdown
        '
        Me.lblAutoCountdown.AutoSize = True
        Me.lblAutoCountdown.Location = New System.Drawing.Point(10, 159)
        Me.lblAutoCountdown.Name = "lblAutoCountdown"
        Me.lblAutoCountdown.Size = New System.Drawing.Size(111, 13)
        Me.lblAutoCountdown.TabIndex = 64
        Me.lblAutoCountdown.Text = "Auto Count (Seconds)"
        '
        'NumericUpDownESPDelay
        '
        Me.NumericUpDownESPDelay.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownESPDelay.DecimalPlaces = 1
        Me.NumericUpDownESPDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownESPDelay.Location = New System.Drawing.Point(126, 70)
        Me.NumericUpDownESPDelay.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownESPDelay.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownESPDelay.Name = "NumericUpDownESPDelay"
        Me.NumericUpDownESPDelay.ReadOnly = True
        Me.NumericUpDownESPDelay.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownESPDelay.TabIndex = 33
        Me.NumericUpDownESPDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownESPDelay.Value = New Decimal(New Integer() {3, 0, 0, 65536})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "ESP Delay (Seconds)"
        '
        'NumericUpDownTopPlayers
        '
        Me.NumericUpDownTopPlayers.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownTopPlayers.Location = New System.Drawing.Point(126, 128)
        Me.NumericUpDownTopPlayers.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownTopPlayers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownTopPlayers.Name = "NumericUpDownTopPlayers"
        Me.NumericUpDownTopPlayers.ReadOnly = True
        Me.NumericUpDownTopPlayers.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownTopPlayers.TabIndex = 35
        Me.NumericUpDownTopPlayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownTopPlayers.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "List Top # Players"
        '
        'ComboBoxAlwaysOnTop
        '
        Me.ComboBoxAlwaysOnTop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAlwaysOnTop.FormattingEnabled = True
        Me.ComboBoxAlwaysOnTop.Items.AddRange(New Object() {"Yes", "No"})
        Me.ComboBoxAlwaysOnTop.Location = New System.Drawing.Point(126, 216)
        Me.ComboBoxAlwaysOnTop.Name = "ComboBoxAlwaysOnTop"
        Me.ComboBoxAlwaysOnTop.Size = New System.Drawing.Size(53, 21)
        Me.ComboBoxAlwaysOnTop.TabIndex = 38
        '
        'lblAlwaysOnTop
        '
        Me.lblAlwaysOnTop.AutoSize = True
        Me.lblAlwaysOnTop.Location = New System.Drawing.Point(10, 219)
        Me.lblAlwaysOnTop.Name = "lblAlwaysOnTop"
        Me.lblAlwaysOnTop.Size = New System.Drawing.Size(77, 13)
        Me.lblAlwaysOnTop.TabIndex = 58
        Me.lblAlwaysOnTop.Text = "Always on Top"
        '
        'ComboBoxTimerEnabled
        '
        Me.ComboBoxTimerEnabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTimerEnabled.FormattingEnabled = True
        Me.ComboBoxTimerEnabled.Items.AddRange(New Object() {"Yes", "No"})
        Me.ComboBoxTimerEnabled.Location = New System.Drawing.Point(126, 214)
        Me.ComboBoxTimerEnabled.Name = "ComboBoxTimerEnabled"
        Me.ComboBoxTimerEnabled.Size = New System.Drawing.Size(53, 21)
        Me.ComboBoxTimerEnabled.TabIndex = 61
        Me.ComboBoxTimerEnabled.TabStop = False
        Me.ComboBoxTimerEnabled.Visible = False
        '
        'NumericUpDownTalkDelay
        '
        Me.NumericUpDownTalkDelay.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownTalkDelay.DecimalPlaces = 1
        Me.NumericUpDownTalkDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownTalkDelay.Location = New System.Drawing.Point(126, 42)
        Me.NumericUpDownTalkDelay.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownTalkDelay.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownTalkDelay.Name = "NumericUpDownTalkDelay"
        Me.NumericUpDownTalkDelay.ReadOnly = True
        Me.NumericUpDownTalkDelay.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownTalkDelay.TabIndex = 32
        Me.NumericUpDownTalkDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownTalkDelay.Value = New Decimal(New Integer() {4, 0, 0, 65536})
        '
        'NumericUpDownRounds
        '
        Me.NumericUpDownRounds.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownRounds.Location = New System.Drawing.Point(126, 14)
        Me.NumericUpDownRounds.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDownRounds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownRounds.Name = "NumericUpDownRounds"
        Me.NumericUpDownRounds.ReadOnly = True
        Me.NumericUpDownRounds.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownRounds.TabIndex = 31
        Me.NumericUpDownRounds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownRounds.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'lblTimerEnabled
        '
        Me.lblTimerEnabled.AutoSize = True
        Me.lblTimerEnabled.Location = New System.Drawing.Point(10, 217)
        Me.lblTimerEnabled.Name = "lblTimerEnabled"
        Me.lblTimerEnabled.Size = New System.Drawing.Size(75, 13)
        Me.lblTimerEnabled.TabIndex = 50
        Me.lblTimerEnabled.Text = "Timer Enabled"
        Me.lblTimerEnabled.Visible = False
        '
        'lblTalkDelay
        '
        Me.lblTalkDelay.AutoSize = True
        Me.lblTalkDelay.Location = New System.Drawing.Point(10, 44)
        Me.lblTalkDelay.Name = "lblTalkDelay"
        Me.lblTalkDelay.Size = New System.Drawing.Size(109, 13)
        Me.lblTalkDelay.TabIndex = 48
        Me.lblTalkDelay.Text = "Talk Delay (Seconds)"
        '
        'lblNumberOfRounds
        '
        Me.lblNumberOfRounds.AutoSize = True
        Me.lblNumberOfRounds.Location = New System.Drawing.Point(10, 16)
        Me.lblNumberOfRounds.Name = "lblNumberOfRounds"
        Me.lblNumberOfRounds.Size = New System.Drawing.Size(96, 13)
        Me.lblNumberOfRounds.TabIndex = 47
        Me.lblNumberOfRounds.Text = "Number of Rounds"
        '
        'btnCancelSettings
        '
        Me.btnCancelSettings.Location = New System.Drawing.Point(99, 255)
        Me.btnCancelSettings.Name = "btnCancelSettings"
        Me.btnCancelSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelSettings.TabIndex = 30
        Me.btnCancelSettings.Text = "Cancel"
        Me.btnCancelSettings.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(18, 255)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveSettings.TabIndex = 29
        Me.btnSaveSettings.Text = "Save"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(193, 294)
        Me.Controls.Add(Me.NumericUpDownPooferSpin)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBoxAutoCountdown)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDownAutoCountdown)
        Me.Controls.Add(Me.lblAutoCountdown)
        Me.Controls.Add(Me.NumericUpDownESPDelay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDownTopPlayers)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxAlwaysOnTop)
        Me.Controls.Add(Me.lblAlwaysOnTop)
        Me.Controls.Add(Me.ComboBoxTimerEnabled)
        Me.Controls.Add(Me.NumericUpDownTalkDelay)
        Me.Controls.Add(Me.NumericUpDownRounds)
        Me.Controls.Add(Me.lblTimerEnabled)
        Me.Controls.Add(Me.lblTalkDelay)
        Me.Controls.Add(Me.lblNumberOfRounds)
        Me.Controls.Add(Me.btnCancelSettings)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Game Settings"
        Me.TopMost = True
        CType(Me.NumericUpDownPooferSpin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownAutoCountdown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownESPDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownTopPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownTalkDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRounds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDownPooferSpin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAutoCountdown As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownAutoCountdown As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAutoCountdown As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownESPDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownTopPlayers As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAlwaysOnTop As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlwaysOnTop As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTimerEnabled As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownTalkDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownRounds As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTimerEnabled As System.Windows.Forms.Label
    Friend WithEvents lblTalkDelay As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfRounds As System.Windows.Forms.Label
    Friend WithEvents btnCancelSettings As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
End Class
