' Menu and button handlers for the main form read player rows from ListView1 and the monthly file
' into ListView2, and announce results with DapiSpeak to everyone or DapiESP to a single player,
' pausing with Delay between messages. Most handlers reload TalkDelay and ESPDelay from
' My.Settings first, so a changed setting takes effect on the next click. The handlers rely on
' fixed ListView1 columns: 0 is the name, 1 the token count, 2 the total points, 6 the spin text,
' 7 the override flag, 11 the round points and 12 the 3-of-a-kind total. Spin resends keep
' TimerCancelESPMail running only while their messages go out. Tiebreaker entries are copied into
' Form6's list.
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values match the Win32 GetWindow command constants for the owner and first-child relations.
    ''' </summary>
    Private Enum GetWindowType As UInteger
        GW_OWNER = 4
        GW_CHILD = 5
    End Enum

    ''' <summary>
    ''' After a Yes, clears the displayed monthly list and deletes Monthly.txt from the working
    ''' directory, then announces it; any failure is shown in a message box instead.
    ''' </summary>
    Private Sub DeleteMonthlyScoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMonthlyScoresToolStripMenuItem.Click
        Dim msg, title As String
        Dim result As DialogResult
        msg = "Are you sure you want to delete the Monthly Scores?"
        title = "Delete Monthly Scores?"
        result = MessageBox.Show(msg, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.Yes Then
            Try
                ListView2.Items.Clear()
                ' File.Delete does not throw when the file is already gone, so a repeated delete
                ' still reaches the spoken confirmation.
                IO.File.Delete("Monthly.txt")
                Module1.Delay(TalkDelay)
                Dim txt As String = "Monthly scores have been deleted."
                DapiSpeak(txt, 5000)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads "name|score" lines from Monthly.txt into ListView2, then speaks every row in
    ''' descending score order, marking shared scores as ties and ending with the player count.
    ''' </summary>
    Private Sub ListMonthlyScoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListMonthlyScoresToolStripMenuItem.Click

        If (IO.File.Exists("Monthly.txt")) Then
            Try
                ListView2.Items.Clear()
                Using reader As System.IO.StreamReader = New System.IO.StreamReader("Monthly.txt")
                    Dim row As ListViewItem
                    Dim fields() As String
                    ' Peek returns -1 at end of file, so an empty file leaves ListView2 empty and
                    ' leads to the "No scores" message below.
                    While reader.Peek <> -1
                        row = New ListViewItem
                        Dim newline As String = reader.ReadLine

                        ' A line without a "|" has no fields(1), and the exception is reported by
                        ' the Catch below after the rows read so far.
                        fields = newline.Split("|")
                        row.Text = fields(0)
                        ListView2.Items.Add(row)
                        row.SubItems.Add(fields(1))
                    End While
                End Using
            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)
            End Try

            Dim txt As String
            ' Settings are reloaded here because the spoken part below waits TalkDelay between
            ' lines.
            TalkDelay = My.Settings.TalkDelay
            ESPDelay = My.Settings.ESPDelay
            TopNumPlayers = My.Settings.TopNumPlayers

            If ListView2.Items.Count = 0 Then
                Dim msg, title As String
                Dim result As DialogResult
                msg = "No scores have been added to Monthly!"
                title = "No scores found!"
                result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else

                ' Nothing is spoken unless the TopNumPlayers setting is above 0.
                If My.Settings.TopNumPlayers > 0 Then
                    txt = "Monthly scores are... "
                    DapiSpeak(txt, 5000)
                    Delay(TalkDelay)
                    Dim numPlayers As Integer
                    Dim oldScore As Integer
                    Dim place As Integer
                    Dim tempList As List(Of String)
                    Dim nameAndScore As String()
                    Dim tieCount As Integer
                    Try
                        Dim scoreList As New ArrayList
                        Dim listViewTemp As New ListView
                        ' Counts how many rows share each score; for example, scores 50, 30, 30
                        ' give {50: 1, 30: 2}, used later to add "tie".
                        Dim scoreCount As New Dictionary(Of Integer, Integer)
                        For Each lvi As ListViewItem In ListView2.Items
                            ' CType throws on a non-numeric score, which jumps to the Catch and
                            ' stops the announcement.
                            scoreList.Add(CType(lvi.SubItems(1).Text, Integer))
                            ' Clones go into a separate list, so the removals below never touch
                            ' the rows shown in ListView2.
                            listViewTemp.Items.Add(lvi.Clone)
                            If scoreCount.ContainsKey(CType(lvi.SubItems(1).Text, Integer)) Then
                                tieCount = scoreCount.Item(CType(lvi.SubItems(1).Text, Integer))
                                tieCount += 1
                                scoreCount.Item(CType(lvi.SubItems(1).Text, Integer)) = tieCount
                            Else
                                scoreCount.Add(CType(lvi.SubItems(1).Text, Integer), 1)
                            End If
                        Next
                        ' Sorting and then reversing gives descending order, for example 30, 50,
                        ' 30 becomes 50, 30, 30.
                        scoreList.Sort()
                        scoreList.Reverse()
                        oldScore = 0
                        place = 0
                        tempList = New List(Of String)
                        For i = 0 To scoreList.Count - 1
                            ' Only the score column (1) is matched, since a name can start with the same digits.
                            Dim newItem As ListViewItem = FindItemWithScore(listViewTemp, scoreList(i), 1)
                            ' Removing the matched row lets the next equal score find a different
                            ' player, so each row is used exactly once.
                            listViewTemp.Items.RemoveAt(newItem.Index)

                            ' oldScore starts at 0, so place stays 0 until a score other than 0
                            ' appears. If every score is 0, nothing is added to tempList and only
                            ' the end line and count are spoken.
                            If oldScore <> CInt(scoreList(i)) Then
                                oldScore = CInt(scoreList(i))
                                place += 1
                            End If
                            If place > 0 Then
                                tempList.Add(newItem.SubItems(0).Text & " = " & newItem.SubItems(1).Text)
                            End If
                        Next
                        For Each outputLine As String In tempList
                            ' Lines have the form "name = score", so the part after "=" is trimmed
                            ' and converted back to look up its tie count.
                            nameAndScore = outputLine.Split("=")
                            tieCount = scoreCount.Item(CType(nameAndScore(1).Trim, Integer))
                            ' With the example above, "A = 50" is spoken as is, while "B = 30" and
                            ' "C = 30" are each spoken with "  tie" appended.
                            If tieCount > 1 Then
                                txt = outputLine & "  tie"
                                DapiSpeak(txt, 5000)
                                Delay(TalkDelay)
                            Else
                                DapiSpeak(outputLine, 5000)
                                Delay(TalkDelay)
                            End If
                        Next
                        txt = "** End of List **"
                        DapiSpeak(txt, 5000)
                        Delay(TalkDelay)
                        ' The count covers every row read from the file, including rows never
                        ' added to tempList.
                        numPlayers = scoreList.Count
                        txt = "Number of Monthly Players is " & numPlayers
                        DapiSpeak(txt, 5000)
                    Catch ex As Exception
                        MessageBox.Show("Error reading file." & ex.Message)
                    End Try
                End If
            End If
        Else
            Dim msg, title As String
            Dim result As DialogResult
            msg = "Monthly file does not exist or scores have been deleted."
            title = "Monthly Scores not found!"
            result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Asks for each selected player in turn and, on Yes, sends that player their spin from column
    ''' 6 followed by the round instruction, both by ESP.
    ''' </summary>
    Private Sub ReSendSpinToPlayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReSendSpinToPlayerToolStripMenuItem.Click

        ' The cancel timer runs only for the length of the sends and is stopped again at the end.
        TimerCancelESPMail.Enabled = True
        TimerCancelESPMail.Start()
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        Dim msg, title As String
        Dim result As DialogResult
        ' With nothing selected, the warning is shown and the loop below has nothing to do, so
        ' only the timer stop runs.
        If Me.ListView1.SelectedItems.Count < 1 Then
            msg = "No Player is Selected to ReSend Spin!"
            title = "No Selected Player!"
            result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        For Each lvi As ListViewItem In Me.ListView1.SelectedItems
            msg = "Are you sure you want to ReSend Spin to " & lvi.Text & "?"
            title = "ReSend Spin to Selected Player?"
            result = MessageBox.Show(msg, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = Windows.Forms.DialogResult.Yes Then
                With lvi
                    ' The message is "Spin|" followed by the column 6 text.
                    DapiESP(.Text, "Spin|" & .SubItems(6).Text, 5000)
                    Delay(ESPDelay)
                    DapiESP(.Text, "** Get Your Cards for Round " & eachRound & " and Send in Your Results **", 5000)
                    Delay(ESPDelay)
                End With
            End If
        Next
        Delay(1)
        TimerCancelESPMail.Enabled = False
        TimerCancelESPMail.Stop()
    End Sub


    ''' <summary>
    ''' Sends a request for results to each selected player by ESP, without a confirmation prompt.
    ''' </summary>
    Private Sub ESPPlayerToSendInResultsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ESPPlayerToSendInResultsToolStripMenuItem.Click

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim msg, title As String
        Dim result As DialogResult
        ' The warning does not exit; with no selection the loop simply runs zero times.
        If ListView1.SelectedItems.Count < 1 Then
            msg = "No Player is Selected!"
            title = "No Selected Player!"
            result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        For Each lvi As ListViewItem In Me.ListView1.SelectedItems
            With lvi
                DapiESP(.Text, "Please Send in Your Results Now!", 5000)
                Delay(ESPDelay)
            End With
        Next


    End Sub

    ''' <summary>
    ''' After one confirmation, sends every player their own spin by ESP, then speaks the round
    ''' instruction once to everyone.
    ''' </summary>
    Private Sub ReSendSpinsToAllPlayersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReSendSpinsToAllPlayersToolStripMenuItem.Click

        TimerCancelESPMail.Enabled = True
        TimerCancelESPMail.Start()
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim msg, title As String
        Dim result As DialogResult
        If ListView1.Items.Count = 0 Then
            msg = "No players in the list!"
            title = "Players not found!"
            result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            msg = "Are you sure you want to ReSend Spins to All Players?"
            title = "ReSend Spins to All Players?"
            result = MessageBox.Show(msg, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                ' Turning on MultiSelect and selecting every row makes SelectedItems hold all
                ' players, so the loop below reaches each one.
                Me.ListView1.MultiSelect = True

                For Each lvi As ListViewItem In Me.ListView1.Items
                    lvi.Selected = True
                Next

                For Each lvi As ListViewItem In Me.ListView1.SelectedItems
                    With lvi
                        DapiESP(.Text, "Spin|" & .SubItems(6).Text, 5000)
                        Delay(ESPDelay)
                    End With
                Next
                DapiSpeak("** Get Your Cards for Round " & eachRound & " and Send in Your Results **", 5000)
            End If
        End If
        ' Runs whether or not anything was sent, so the cancel timer is always stopped before the
        ' handler returns.
        Delay(1)
        TimerCancelESPMail.Enabled = False
        TimerCancelESPMail.Stop()
    End Sub

    ''' <summary>
    ''' For each selected player confirmed with Yes, announces the override and sets column 7 to the
    ''' text "True".
    ''' </summary>
    Private Sub OverrideSelectedPlayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OverrideSelectedPlayerToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim msg, title As String
        Dim result As DialogResult
        If Me.ListView1.SelectedItems.Count < 1 Then
            msg = "No Player is Selected to Override!"
            title = "No Selected Player to Override!"
            result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        For Each lvi As ListViewItem In Me.ListView1.SelectedItems
            msg = "Are you sure you want to Override " & lvi.Text & "?"
            title = "Override Selected Player?"
            result = MessageBox.Show(msg, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                Delay(TalkDelay)
                DapiSpeak("Host Overrides Check Sends", 5000)
                ' The Boolean is converted to its text form "True" when assigned to the subitem
                ' text.
                lvi.SubItems(7).Text = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Groups players by token count from column 1 and speaks each group from the highest count
    ''' down, with the zero group marked as off the bus.
    ''' </summary>
    Private Sub ListTokensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListTokensToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        Dim msg, title As String
        Dim result As DialogResult
        If ListView1.Items.Count = 0 Then
            msg = "No players in the list!"
            title = "Players not found!"
            result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Exit Sub skips the opening announcement when the list is empty.
            Exit Sub
        End If
        Dim txt As String
        txt = "Total Bus Fare Tokens Left... "
        DapiSpeak(txt, 5000)
        Delay(TalkDelay)
        Dim num As Integer
        Dim k As Integer
        Dim v As String
        Try
            Dim d As New Dictionary(Of Integer, String)
            For num = 0 To ListView1.Items.Count - 1
                ' Players with the same count share one entry whose names are joined by ", "; for
                ' example, A=3, B=0, C=3 give {3: "A, C", 0: "B"}.
                If d.ContainsKey(Convert.ToInt32(ListView1.Items.Item(num).SubItems(1).Text)) = False Then
                    d.Add(Convert.ToInt32(ListView1.Items.Item(num).SubItems(1).Text), _
                        ListView1.Items.Item(num).SubItems(0).Text)
                Else
                    k = Convert.ToInt32(ListView1.Items.Item(num).SubItems(1).Text)
                    v = d.Item(k)
                    v += ", " & ListView1.Items.Item(num).SubItems(0).Text
                    d.Item(k) = v
                End If
            Next
            ' The pairs are ordered by key, highest first, and copied into a new dictionary that
            ' the loop below walks.
            d = d.OrderByDescending(Function(entry) entry.Key) _
                .ToDictionary(Function(pair) pair.Key, Function(pair) pair.Value)
            For Each kvp As KeyValuePair(Of Integer, String) In d
                If kvp.Key <> 0 Then
                    txt = kvp.Key & " - " & kvp.Value
                    DapiSpeak(txt, 5000)
                    Delay(TalkDelay)
                End If

                ' With the example above, this speaks "0 - B is Off the Bus" after "3 - A, C".
                If kvp.Key = 0 Then
                    txt = kvp.Key & " - " & kvp.Value & " is Off the Bus"
                    DapiSpeak(txt, 5000)
                    Delay(TalkDelay)
                End If
            Next
            txt = "** End of List **"
            DapiSpeak(txt, 5000)
        Catch ex As Exception
            MessageBox.Show("Error reading file." & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Groups players by the round points in column 11 and speaks each group with its point value,
    ''' highest key first, with no special text for zero.
    ''' </summary>
    Private Sub ListRoundPointsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListRoundPointsToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        Dim msg, title As String
        Dim result As DialogResult
        If ListView1.Items.Count = 0 Then
            msg = "No players in the list!"
            title = "Players not found!"
            result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim txt As String
        txt = "Points for Round " & eachRound & "... "
        DapiSpeak(txt, 5000)
        Delay(TalkDelay)
        Dim num As Integer
        Dim k As Integer
        Dim v As String
        Try
            Dim d As New Dictionary(Of Integer, String)
            For num = 0 To ListView1.Items.Count - 1
                ' Equal points merge into one entry of comma-joined names, as in the token listing
                ' above.
                If d.ContainsKey(Convert.ToInt32(ListView1.Items.Item(num).SubItems(11).Text)) = False Then
                    d.Add(Convert.ToInt32(ListView1.Items.Item(num).SubItems(11).Text), _
                        ListView1.Items.Item(num).SubItems(0).Text)
                Else
                    k = Convert.ToInt32(ListView1.Items.Item(num).SubItems(11).Text)
                    v = d.Item(k)
                    v += ", " & ListView1.Items.Item(num).SubItems(0).Text
                    d.Item(k) = v
                End If
            Next
            d = d.OrderByDescending(Function(entry) entry.Key) _
                .ToDictionary(Function(pair) pair.Key, Function(pair) pair.Value)
            For Each kvp As KeyValuePair(Of Integer, String) In d
                txt = kvp.Key & " - " & kvp.Value
                DapiSpeak(txt, 5000)
                Delay(TalkDelay)

            Next
            txt = "** End of List **"
            DapiSpeak(txt, 5000)
        Catch ex As Exception
            MessageBox.Show("Error reading file." & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every player whose column 1 text is exactly "0", announces each removal, and then
    ''' updates the player count in the first column header.
    ''' </summary>
    Private Sub AutoDeletePlayer()
        ' A copy of the rows is walked, so that removing a player does not skip the next one.
        For Each lvi As ListViewItem In Me.ListView1.Items.Cast(Of ListViewItem).ToList()
            ' This compares text, so a value such as "00" or " 0" is not removed.
            If lvi.SubItems(1).Text = "0" Then
                lvi.Remove()
                Module1.Delay(TalkDelay)
                ' The removed item still holds its text, so the name can be spoken after Remove.
                DapiSpeak("x " & lvi.Text & " is Off the Bus and deleted from game x", 5000)
                Module1.Delay(TalkDelay)
            End If
        Next
        Me.ListView1.Columns(0).Text = "Players " & ListView1.Items.Count
    End Sub

    ''' <summary>
    ''' Speaks each player's column 12 value in list order; TalkDelay is used as it stands, without
    ''' reloading it from settings.
    ''' </summary>
    Private Sub ListTotal3OfAKindToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListTotal3OfAKindToolStripMenuItem.Click
        DapiSpeak("Total 3-of-a-Kind... ", 5000)
        Delay(TalkDelay)
        Dim i As Integer
        ' With an empty list the loop runs zero times and only the opening and closing lines are
        ' spoken.
        For i = 0 To ListView1.Items.Count - 1
            DapiSpeak((ListView1.Items(i).Text + " = " + ListView1.Items(i).SubItems(12).Text), 5000)
            Delay(TalkDelay)
        Next
        DapiSpeak("End of List", 5000)
    End Sub

    Private Sub TiebreakerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiebreakerToolStripMenuItem.Click

        ' Shows the tiebreaker form through Form6's default instance, the same one the handlers
        ' below add rows to.
        Form6.Show()
    End Sub

    ''' <summary>
    ''' Copies each selected player into the tiebreaker list as name, total points from column 2,
    ''' and a starting value of 0.
    ''' </summary>
    Private Sub AddPlayerToTiebreakerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddPlayerToTiebreakerToolStripMenuItem.Click
        Dim msg, title As String
        Dim result As DialogResult
        If Me.ListView1.SelectedItems.Count < 1 Then
            msg = "No Player is Selected to Add to Tiebreaker!"
            title = "No Selected Player to Add!"
            result = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        For Each lvi As ListViewItem In Me.ListView1.SelectedItems
            ' The integer 0 is converted to "0" as the third string in the array.
            Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String() {lvi.SubItems(0).Text,
            lvi.SubItems(2).Text, 0}))
        Next
        ' The header count is refreshed after the additions, so adding the same player twice
        ' counts that player twice.
        Form6.ListViewTiebreaker.Columns(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

    End Sub

    ''' <summary>
    ''' A double-click adds the selected rows to the tiebreaker exactly as the menu command does.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        For Each lvi As ListViewItem In Me.ListView1.SelectedItems
            Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String() {lvi.SubItems(0).Text,
            lvi.SubItems(2).Text, 0}))
        Next
        Form6.ListViewTiebreaker.Columns(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count
    End Sub
    Private Sub ListView1_ColumnWidthChanging(sender As Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        ' Cancelling the resize keeps the hidden columns hidden.
        e.Cancel = True
        ' Setting NewWidth to the current width keeps the column unchanged as well.
        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width
    End Sub

    ''' <summary>
    ''' Speaks each player's name and total points, then an end marker; an empty list shows a
    ''' warning instead.
    ''' </summary>
    Private Sub btnListScores_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnListScores.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("No players in the list!", "Players not found!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        DapiSpeak("Total Points... ", 5000)
        Delay(TalkDelay)
        For i = 0 To ListView1.Items.Count - 1
            ' Column 2 holds each player's total points, spoken in list order.
            DapiSpeak(ListView1.Items(i).Text & " = " & ListView1.Items(i).SubItems(2).Text, 5000)
            Delay(TalkDelay)
        Next
        DapiSpeak("** End of List **", 5000)
    End Sub

    ''' <summary>
    ''' Picks a random player, speaks the name as the DP winner, and saves the updated list of calls
    ''' to the settings.
    ''' </summary>
    Private Sub btnDPCaller_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnDPCaller.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("No players in the list!", "Players not found!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' rnd.Next(n) returns 0 to n-1, so with 5 players any index from 0 through 4 can be drawn,
        ' and every row can be picked.
        Dim winner As String = ListView1.Items(rnd.Next(ListView1.Items.Count)).Text
        DapiSpeak("The DP Winner is... ", 5000)
        Delay(TalkDelay)
        DapiSpeak(winner, 5000)
        ' Each call is kept as "name|round", in the list and in the settings, for Recover.
        dpWinners.Add(winner & "|" & eachRound)
        ' The whole dpWinners list is copied into a StringCollection and saved on every call, so
        ' the stored settings always match the list in memory.
        Dim saved As New System.Collections.Specialized.StringCollection
        For Each called As String In dpWinners
            saved.Add(called)
        Next
        My.Settings.DPWinners = saved
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Reloads the delays from settings before ListDPWinners speaks the saved calls.
    ''' </summary>
    Private Sub btnDPWinners_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnDPWinners.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ListDPWinners()
    End Sub
End Class
