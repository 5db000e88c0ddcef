''' <summary>
''' Runs a number-guessing tiebreaker among the players listed in ListViewTiebreaker, where the
''' third column holds each player's guess and a value of 0 means no guess yet. Start reads the
''' delay settings, announces the tiebreaker and calls AskNumber, which speaks the names still
''' missing a guess and enables drawing once every row has one. Get Number pulls the chat text into
''' Form1.RichTextBox1 and scans only the lines added since the last scan (tracked in
''' prevTotalLines) for "ESP from name: number" lines, storing valid guesses. Draw Number picks a
''' random target, ranks players by distance from it and announces each result. Buttons are enabled
''' and disabled at each step to keep this Start, Ask/Get, Draw order.
''' </summary>
Public Class Form6

    Private rndNumber As New Random
    ''' <summary>
    ''' Count of chat lines already scanned by Get Number, so later clicks only look at lines added
    ''' since then; it is not cleared by Reset.
    ''' </summary>
    Private prevTotalLines As Integer = 0

    Private Sub Form6_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Restores the position saved by FormClosing, so the window reopens where it was last
        ' left.
        Me.Location = New Point(My.Settings.TBWindowPosition.X, My.Settings.TBWindowPosition.Y)

        'initiate Tiebreaker
        ListViewTiebreaker.Columns.Item(0).Text = "Players " & ListViewTiebreaker.Items.Count

        btnStart.Enabled = True
        btnStart.Select()

        btnAskForNumber.Enabled = False
        btnGetNumber.Enabled = False
        btnDrawNumber.Enabled = False
        btnReset.Enabled = False
        btnExit.Enabled = True

    End Sub

    Private Sub Form6_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.TBWindowPosition = New Point(Me.Location.X, Me.Location.Y)

        'Save to My.Settings
        My.Settings.Save()
    End Sub

    Private Sub btnStartTiebreaker_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnStart.MouseClick

        ' Without players the tiebreaker cannot start, so the button states below are left
        ' unchanged.
        If ListViewTiebreaker.Items.Count = 0 Then
            Dim Msg, Title As String
            Dim Response As DialogResult
                Msg = "Please List Top Winners to add ties automatically or " & vbNewLine & _
                        "select players with a double-click or right-click to add!"   ' Define message.
                Title = "No Players Added!"   ' Define title.
                ' Display message.
                Response = MessageBox.Show(Msg, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
        End If

        btnStart.Enabled = False
        btnAskForNumber.Enabled = True
        btnGetNumber.Enabled = True
        btnGetNumber.Select()
        btnDrawNumber.Enabled = False
        btnReset.Enabled = True
        btnExit.Enabled = True

        'Start Tiebreaker
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        TopNumPlayers = My.Settings.TopNumPlayers

        ' This spoken text contains "Starting Tiebreaker", the marker at which Get Number stops
        ' scanning chat backwards.
        DapiSpeak("* Starting Tiebreaker *", 5000)
        Delay(0.75)

        Call AskNumber()

    End Sub

    Private Sub btnAskForNumber_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnAskForNumber.MouseClick

        btnStart.Enabled = False
        btnAskForNumber.Enabled = True
        btnGetNumber.Enabled = True
        btnGetNumber.Select()
        btnReset.Enabled = True
        btnExit.Enabled = True
        Call AskNumber()

    End Sub

    Private Sub AskNumber()

        ' Starts True so an empty list ends up reported as finished; the first loop clears it when
        ' any row still has 0.
        Dim boolFinishedSendingNumbers = True

        DapiSpeak("The Following Players Please ESP " & My.Settings.HostName & " a Number from 1 to 100... ", 5000)
        Delay(TalkDelay)
        For i As Integer = 0 To ListViewTiebreaker.Items.Count - 1
            ' A guess of 0 means the player has not sent a number yet, so only those players are
            ' named.
            If CDbl(ListViewTiebreaker.Items.Item(i).SubItems(2).Text) = 0 Then
                boolFinishedSendingNumbers = False
                DapiSpeak(ListViewTiebreaker.Items.Item(i).SubItems(0).Text, 5000)
                Delay(TalkDelay)
            End If
        Next

        Dim totalPlayersThatHaveSentNumbers As Integer = 0
        For i As Integer = 0 To ListViewTiebreaker.Items.Count - 1
            If CDbl(ListViewTiebreaker.Items.Item(i).SubItems(2).Text) = 0 Then
            Else
                totalPlayersThatHaveSentNumbers += 1
                ' The flag is set True again only when the count of nonzero rows equals the row
                ' count, e.g. 3 of 3 players.
                If totalPlayersThatHaveSentNumbers = ListViewTiebreaker.Items.Count Then
                    boolFinishedSendingNumbers = True
                End If
            End If
        Next

        If boolFinishedSendingNumbers = False Then
            DapiSpeak("* End of List *", 5000)
        End If

        If boolFinishedSendingNumbers = True Then
            DapiSpeak("* Everyone has Sent a Number *", 5000)
            Delay(TalkDelay)
            btnDrawNumber.Enabled = True
        End If

    End Sub

    Private Sub btnExit_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnExit.MouseClick
        Me.Close()
    End Sub

    Private Sub DeletePlayerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeletePlayerToolStripMenuItem.Click
        ' With nothing selected the message is shown and the loop below simply has no items to
        ' visit.
        If ListViewTiebreaker.SelectedItems.Count < 1 Then
            Dim Msg, Title As String
            Dim Response As DialogResult
                Msg = "No player is selected to delete!"   ' Define message.
                Title = "No Selected Player!"   ' Define title.
                ' Display message.
                Response = MessageBox.Show(Msg, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Dim li As ListViewItem
        For Each li In ListViewTiebreaker.SelectedItems
            Dim Msg, Title As String
            Dim Response As DialogResult
                Msg = "Are you sure you want to delete " & li.Text & "?"   ' Define message.
                Title = "Delete Tiebreaker Player?"   ' Define title.
                ' Display message.
                Response = MessageBox.Show(Msg, Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Response = DialogResult.Yes Then
                ' User chose Yes.
                li.Remove()
                DapiSpeak("x " & li.Text & " has been deleted from Tiebreaker x", 5000)
                Delay(TalkDelay)
            End If
        Next
        ' Refreshes the header count after deletions, matching the format set in Form6_Load.
        ListViewTiebreaker.Columns.Item(0).Text = "Players " & ListViewTiebreaker.Items.Count
    End Sub

    Private Sub btnGetNumber_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnGetNumber.MouseClick

        'go get numbers
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        btnDrawNumber.Enabled = True
        btnDrawNumber.Select()

        Dim strChatBuffer As String

        ' Reads over 256 characters
        strChatBuffer = New String(Chr(0), 32678)

        '--------- over 256 characters ---
        Form1.RichTextBox1.Text = DapiGetText(strChatBuffer, Len(strChatBuffer), 5000)
        ' Extracts all Chat Messages into the RichTextBox

        'line that you find the name after Starting Tiebreaker
        'work backwards


        If Form1.RichTextBox1.Lines.Length <> prevTotalLines Then
            'newline added

            Dim lenToSearch As Integer
            Dim lineSearched As Integer

            'find current number of lines and 
            'compare to previous number of lines, then
            'scan backwards to first line up to the previous      

            'Get the index of the last non empty line
            Dim LastNonEmptyLine As String
            ' Number of new lines since the last scan, e.g. 12 lines now and 8 before gives 4.
            lenToSearch = Form1.RichTextBox1.Lines.Length - prevTotalLines
            lineSearched = Form1.RichTextBox1.Lines.Length - 1
            ' Walks lineSearched back past trailing blank lines so the scan starts at the last
            ' line with text.
            For z As Integer = Form1.RichTextBox1.Lines.Length - 1 To 0 Step -1
                LastNonEmptyLine = Form1.RichTextBox1.Lines(lineSearched)
                If Not LastNonEmptyLine.Trim.Equals("") Then
                    Exit For
                End If
                lineSearched -= 1
            Next

            ' On the first scan everything from the last non-empty line down to the top is
            ' searched, e.g. lineSearched 9 gives 10 lines.
            If prevTotalLines = 0 Then
                lenToSearch = lineSearched + 1
            End If

            For i As Integer = 0 To lenToSearch - 1
                Dim textLine As String = Form1.RichTextBox1.Lines(lineSearched)
                ' Stops at the tiebreaker start announcement so guesses sent before it are
                ' ignored.
                If Form1.RichTextBox1.Lines(lineSearched).Contains("Starting Tiebreaker") Then
                    Exit For
                End If
                If Form1.RichTextBox1.Lines(lineSearched).StartsWith("ESP from ") Then
                    ' "ESP from Ann: 42" splits into "ESP from Ann" and " 42"; Substring(9) drops
                    ' the 9 characters of "ESP from " to leave "Ann".
                    Dim nameAndNumber As String() = Form1.RichTextBox1.Lines(lineSearched).Split(":")
                    If IsNumeric(nameAndNumber(1).Trim) Then
                        Dim number As Integer = CInt(nameAndNumber(1).Trim)
                        Dim name As String = nameAndNumber(0).Substring(9)
                        ' Matches the first row whose text equals the sender name exactly, so
                        ' messages from players not in the tiebreaker are skipped.
                        Dim guesser As ListViewItem = ListViewTiebreaker.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(row) row.Text = name)
                        ' Only guesses from 1 to 100 are kept, matching the range asked for in
                        ' AskNumber.
                        If guesser IsNot Nothing AndAlso (number >= 1 And number <= 100) Then
                            'valid number
                            If CDbl(guesser.SubItems(2).Text) = 0 Then
                                'first time collecting number
                                guesser.SubItems.Item(2).Text = CStr(number)
                                DapiESP(name, "Number " & number & " was received! ³", 5000)
                                Delay(ESPDelay)

                            ElseIf CDbl(guesser.SubItems(2).Text) <> number Then
                                guesser.SubItems.Item(2).Text = CStr(number)
                                DapiESP(name, "Number " & number & " was received! ³", 5000)
                                Delay(ESPDelay)

                            End If
                        End If
                    End If
                End If
                lineSearched -= 1
            Next
            ' Records the line count so the next click searches only lines added after this one.
            prevTotalLines = Form1.RichTextBox1.Lines.Length
        End If

        ' Reorders rows according to the list's own sort setting after guesses have changed.
        ListViewTiebreaker.Sort()

    End Sub

    Private Sub ListViewTiebreaker_ColumnWidthChanging(sender As Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListViewTiebreaker.ColumnWidthChanging
        ' Cancelling every resize keeps all column widths fixed.
        e.Cancel = True
        e.NewWidth = ListViewTiebreaker.Columns(e.ColumnIndex).Width
    End Sub

    Private Sub btnReset_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnReset.MouseClick

        ' Rebuilds every control from the designer and reruns the load setup, which empties the
        ' player list; the form's fields keep their values.
        Me.Controls.Clear()
        InitializeComponent()
        Form6_Load(Me, Nothing)

        btnStart.Enabled = True

    End Sub

    Private Sub btnDrawNumber_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnDrawNumber.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        ' The upper bound is exclusive, so the drawn number is from 1 to 100.
        Dim pickedNumber As Integer = rndNumber.Next(1, 101)
        Dim tempDictionary As New Dictionary(Of String, Integer)
        Dim diff As Integer

        For Each li As ListViewItem In ListViewTiebreaker.Items
            ' Absolute distance from the drawn number, e.g. guess 40 and draw 73 gives -33, turned
            ' into 33.
            diff = CInt(CDbl(li.SubItems(2).Text) - pickedNumber)
            If diff < 0 Then
                ' make is a positive number
                diff = -diff
            End If
            ' Player names are dictionary keys, so two rows with the same text make Add throw.
            tempDictionary.Add(li.Text, diff)
        Next

        ' Rebuilt from entries ordered by ascending distance so the loop below announces the
        ' closest guesses first; OrderBy keeps list order for equal distances.
        tempDictionary = tempDictionary.OrderBy(Function(x) x.Value) _
           .ToDictionary(Function(x) x.Key, Function(x) x.Value)

        DapiSpeak("Drawing a Number at Random... ", 5000)
        Delay(1)
        DapiSpeak("* " & pickedNumber & " *", 5000)

        Delay(TalkDelay)

        Dim ui As ListViewItem

        For Each x As KeyValuePair(Of String, Integer) In tempDictionary
            ' Looks up the row by name again to read the original guess for the announcement.
            ui = ListViewTiebreaker.FindItemWithText(x.Key)

            Dim sayThis As String = x.Key & " guessed " & ui.SubItems.Item(2).Text & " and was '" & x.Value & "' away."
            DapiSpeak(sayThis, 5000)
            Delay(TalkDelay)
        Next

        'end of all conditions 
        btnAskForNumber.Enabled = False
        btnGetNumber.Enabled = False
        btnDrawNumber.Enabled = False

    End Sub

End Class
