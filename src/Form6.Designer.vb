<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnGetNumber = New System.Windows.Forms.Button()
        Me.ListViewTiebreaker = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletePlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDrawNumber = New System.Windows.Forms.Button()
        Me.btnAskForNumber = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(7, 137)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(88, 23)
        Me.btnStart.TabIndex = 1
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnGetNumber
        '
        Me.btnGetNumber.Location = New System.Drawing.Point(7, 195)
        Me.btnGetNumber.Name = "btnGetNumber"
        Me.btnGetNumber.Size = New System.Drawing.Size(88, 23)
        Me.btnGetNumber.TabIndex = 3
        Me.btnGetNumber.Text = "Get Number"
        Me.btnGetNumber.UseVisualStyleBackColor = True
        '
        'ListViewTiebreaker
        '
        Me.ListViewTiebreaker.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListViewTiebreaker.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListViewTiebreaker.FullRowSelect = True
        Me.ListViewTiebreaker.GridLines = True
        Me.ListViewTiebreaker.Location = New System.Drawing.Point(0, 0)
        Me.ListViewTiebreaker.Name = "ListViewTiebreaker"
        Me.ListViewTiebreaker.Scrollable = False
        Me.ListViewTiebreaker.Size = New System.Drawing.Size(198, 129)
        Me.ListViewTiebreaker.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewTiebreaker.TabIndex = 0
        Me.ListViewTiebreaker.TabStop = False
        Me.ListViewTiebreaker.UseCompatibleStateImageBehavior = False
        Me.ListViewTiebreaker.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Players"
        Me.ColumnHeader1.Width = 88
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Points"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 46
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "# Sent"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 46
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletePlayerToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(143, 26)
        '
        'DeletePlayerToolStripMenuItem
        '
        Me.DeletePlayerToolStripMenuItem.Name = "DeletePlayerToolStripMenuItem"
        Me.DeletePlayerToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.DeletePlayerToolStripMenuItem.Text = "Delete Player"
        '
        'btnDrawNumber
        '
        Me.btnDrawNumber.Location = New System.Drawing.Point(101, 137)
        Me.btnDrawNumber.Name = "btnDrawNumber"
        Me.btnDrawNumber.Size = New System.Drawing.Size(88, 23)
        Me.btnDrawNumber.TabIndex = 4
        Me.btnDrawNumber.Text = "Draw Number"
        Me.btnDrawNumber.UseVisualStyleBackColor = True
        '
        'btnAskForNumber
        '
        Me.btnAskForNumber.Location = New System.Drawing.Point(7, 166)
        Me.btnAskForNumber.Name = "btnAskForNumber"
        Me.btnAskForNumber.Size = New System.Drawing.Size(88, 23)
        Me.btnAskForNumber.TabIndex = 2
        Me.btnAskForNumber.Text = "Ask for Number"
        Me.btnAskForNumber.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(101, 195)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(88, 23)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(101, 166)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(88, 23)
        Me.btnReset.TabIndex = 5
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(198, 227)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAskForNumber)
        Me.Controls.Add(Me.btnDrawNumber)
        Me.Controls.Add(Me.ListViewTiebreaker)
        Me.Controls.Add(Me.btnGetNumber)
        Me.Controls.Add(Me.btnStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tiebreaker"
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnGetNumber As System.Windows.Forms.Button
    Friend WithEvents ListViewTiebreaker As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDrawNumber As System.Windows.Forms.Button
    Friend WithEvents btnAskForNumber As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeletePlayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
