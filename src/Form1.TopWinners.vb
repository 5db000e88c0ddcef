' Announces the highest-scoring players from ListView1 aloud through DapiSpeak when the Top
' Winners menu item is clicked, and copies tied players into Form6's tiebreaker list. The handler
' reads the points column (index 2) of every row, sorts the scores from high to low and gives each
' distinct score a rank, so tied players share a rank. Players whose rank is at most
' My.Settings.TopNumPlayers (1 to 5) are spoken in order, with "tie" added when several rows hold
' that score. FindItemWithScore maps each sorted score back to a row of a cloned list, from which
' matched rows are removed one at a time.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub ListTopWinnersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListTopWinnersToolStripMenuItem.Click

        ' The settings are copied into form fields on every click, so a change to the settings
        ' takes effect the next time the menu item is used. The branches below test
        ' My.Settings.TopNumPlayers directly rather than the TopNumPlayers field.
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        TopNumPlayers = My.Settings.TopNumPlayers

        ' With no rows there is nothing to rank, so only a warning box is shown: nothing is spoken
        ' and the tiebreaker list is left as it is.
        If ListView1.Items.Count = 0 Then

            Dim caption As String
            Dim message As String
            message = "No players in the list!"
            caption = "Players not found!"
            Dim rst As DialogResult = MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else


            'Winners of 3rd Place

            If My.Settings.TopNumPlayers = 3 Then


                ' Only the values 1 through 5 have a branch. The five Ifs are independent and at
                ' most one matches; any other setting value passes all of them, and the click
                ' announces nothing.
                Dim buffer As String = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
                ' a 5 second timeout
                DapiSpeak(buffer, 5000)
                ' The intro line is spoken first, and Delay runs with the TalkDelay read at the
                ' top before the first name is spoken.
                Delay(TalkDelay)

                ' Any exception in here, such as CInt failing on points text that is not a whole
                ' number, ends the announcement with a message box. Lines already spoken and
                ' tiebreaker rows already added stay as they are.
                Try

                    ' scoreList holds the scores for ranking, listViewTemp a searchable copy of
                    ' the rows, and scoreCount how many rows share each score.
                    Dim scoreList As New ArrayList
                    Dim listViewTemp As New ListView
                    ' The keys are Integers although the points text is passed in, so the text is
                    ' converted to Integer on each call. The later lookup with the trimmed score
                    ' from an announcement string therefore reaches the same entry.
                    Dim scoreCount As New Dictionary(Of Integer, Integer)

                    For Each myRow As ListViewItem In ListView1.Items

                        ' Every row's points column must convert to Integer here, or the whole
                        ' branch falls to the Catch.
                        scoreList.Add(CInt(myRow.SubItems(2).Text))

                        ' A clone is added because a ListViewItem can belong to only one ListView
                        ' at a time. Removing rows from listViewTemp also leaves ListView1
                        ' untouched.
                        listViewTemp.Items.Add(myRow.Clone)

                        ' Counts rows per score over the whole list. For example, scores 10, 8, 8,
                        ' 5 give 10→1, 8→2, 5→1.
                        If scoreCount.ContainsKey(myRow.SubItems(2).Text) Then
                            Dim value As Integer = scoreCount.Item(myRow.SubItems(2).Text)
                            value += 1
                            scoreCount.Item(myRow.SubItems(2).Text) = value
                        Else
                            scoreCount.Add(myRow.SubItems(2).Text, 1)
                        End If

                    Next

                    ' Sort is ascending and Reverse then flips it, so 5, 10, 8, 8 becomes 10, 8,
                    ' 8, 5.
                    scoreList.Sort()
                    scoreList.Reverse()

                    ' prev starts at 0, so the first score in the sorted list opens rank 1
                    ' whenever it is not 0.
                    Dim prev As Integer = 0

                    ' NumWin is the rank of the current score. Equal scores share a rank and the
                    ' next lower score takes the next number, so no rank is skipped after a tie.
                    Dim NumWin As Integer = 0

                    ' Each entry reads "name = score", in descending score order.
                    Dim arrList As New List(Of String)

                    ' FindItemWithScore returns the first row whose points column holds the
                    ' score. Removing that row right after means a second player with the same
                    ' score finds the next matching row instead of the same one again.
                    For i As Integer = 0 To scoreList.Count - 1

                        'find row to remove later 
                        Dim found As ListViewItem = FindItemWithScore(listViewTemp, scoreList.Item(i))

                        'remove row found above
                        listViewTemp.Items.RemoveAt(found.Index)

                        ' The rank rises only when this score differs from the one before. Tracing
                        ' 10, 8, 8, 5, 3 gives ranks 1, 2, 2, 3, 4.
                        If prev <> CInt(scoreList.Item(i)) Then
                            prev = CInt(scoreList.Item(i))
                            NumWin += 1
                        End If


                        ' Ranks above the limit add nothing, but the loop still runs over every
                        ' score and removes its row. With a limit of 3 and the ranks 1, 2, 2, 3, 4
                        ' above, four names are kept: 10, both 8s, and 5.
                        If NumWin = 1 Then
                            ' Rows are searched from the lowest index, and the clones keep
                            ' ListView1's order. Tied players are therefore listed in the order
                            ' they appear in ListView1.
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        If NumWin = 2 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        If NumWin = 3 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If


                    Next

                    ' Equal scores always share a rank, so either every row with a given score is
                    ' in arrList or none is. A tie is never split by the cutoff.
                    For Each pair In arrList

                        ' Splitting on "=" gives the name and the score, each with the spaces
                        ' added when the entry was built. Both parts are trimmed before use.
                        Dim temp = pair.Split("=")

                        ' The count is taken over every row of ListView1, not over arrList. For
                        ' example, with 10, 8, 8, 5, the score 8 gives 2.
                        Dim count As Integer = scoreCount.Item(temp(1).Trim)

                        ' A count above 1 means at least one other row holds the same score, and
                        ' all of those rows are announced in this same pass.
                        If count > 1 Then

                            buffer = pair & "  tie"

                            DapiSpeak(buffer, 5000)
                            Delay(TalkDelay)

                            ' The tiebreaker row holds the name, the score and 0 in its third
                            ' column. Every tied player in the announced ranks gets a row,
                            ' including players tied for first place.
                            Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String() {Trim(temp(0)), CInt(Trim(temp(1))), 0}))


                        Else

                            DapiSpeak(pair, 5000)
                            Delay(TalkDelay)

                        End If

                    Next

                    ' The closing line is not followed by a Delay, so the handler returns right
                    ' after DapiSpeak.
                    buffer = "* End of List *"
                    DapiSpeak(buffer, 5000)

                    ' The header counts every row now in the tiebreaker list, not only the rows
                    ' added in this run.
                    Form6.ListViewTiebreaker.Columns(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

                Catch FExc As Exception
                    ' This message box is the only report of a failure. Nothing after the failing
                    ' step runs.
                    MessageBox.Show("Error reading file." & FExc.Message)
                End Try

            End If

            'Winners of 4th Place

            If My.Settings.TopNumPlayers = 4 Then

                ' The same steps as the top-3 branch, except that ranks 1 through 4 are kept.
                Dim buffer As String = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
                ' a 5 second timeout
                DapiSpeak(buffer, 5000)
                Delay(TalkDelay)

                Try

                    Dim scoreList As New ArrayList
                    Dim listViewTemp As New ListView
                    Dim scoreCount As New Dictionary(Of Integer, Integer)

                    For Each myRow As ListViewItem In ListView1.Items

                        scoreList.Add(CInt(myRow.SubItems(2).Text))

                        listViewTemp.Items.Add(myRow.Clone)

                        If scoreCount.ContainsKey(myRow.SubItems(2).Text) Then
                            Dim value As Integer = scoreCount.Item(myRow.SubItems(2).Text)
                            value += 1
                            scoreCount.Item(myRow.SubItems(2).Text) = value
                        Else
                            scoreCount.Add(myRow.SubItems(2).Text, 1)
                        End If

                    Next

                    scoreList.Sort()
                    scoreList.Reverse()

                    Dim prev As Integer = 0

                    Dim NumWin As Integer = 0

                    Dim arrList As New List(Of String)

                    For i As Integer = 0 To scoreList.Count - 1

                        'find row to remove later 
                        Dim found As ListViewItem = FindItemWithScore(listViewTemp, scoreList.Item(i))

                        'remove row found above
                        listViewTemp.Items.RemoveAt(found.Index)

                        ' Ranks are counted exactly as in the top-3 branch. The only difference is
                        ' the extra test for rank 4 further down.
                        If prev <> CInt(scoreList.Item(i)) Then
                            prev = CInt(scoreList.Item(i))
                            NumWin += 1
                        End If


                        If NumWin = 1 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        If NumWin = 2 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        If NumWin = 3 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        ' Rank 4 is the last rank kept here. With 10, 8, 8, 5, 3, 2 the ranks are
                        ' 1, 2, 2, 3, 4, 5, so five names are announced.
                        If NumWin = 4 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If


                    Next

                    For Each pair In arrList

                        Dim temp = pair.Split("=")

                        Dim count As Integer = scoreCount.Item(temp(1).Trim)

                        If count > 1 Then

                            buffer = pair & "  tie"

                            DapiSpeak(buffer, 5000)
                            Delay(TalkDelay)

                            Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String() {Trim(temp(0)), CInt(Trim(temp(1))), 0}))


                        Else

                            DapiSpeak(pair, 5000)
                            Delay(TalkDelay)

                        End If

                    Next

                    buffer = "* End of List *"
                    DapiSpeak(buffer, 5000)

                    ' As in the other branches, the header counts the rows from earlier runs as
                    ' well.
                    Form6.ListViewTiebreaker.Columns(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

                Catch FExc As Exception
                    MessageBox.Show("Error reading file." & FExc.Message)
                End Try

            End If

            'Winners of 5th Place

            If My.Settings.TopNumPlayers = 5 Then

                ' The same steps as the top-3 branch, keeping ranks 1 through 5.
                Dim buffer As String = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
                ' a 5 second timeout
                DapiSpeak(buffer, 5000)
                Delay(TalkDelay)

                Try

                    Dim scoreList As New ArrayList
                    Dim listViewTemp As New ListView
                    Dim scoreCount As New Dictionary(Of Integer, Integer)

                    For Each myRow As ListViewItem In ListView1.Items

                        scoreList.Add(CInt(myRow.SubItems(2).Text))

                        listViewTemp.Items.Add(myRow.Clone)

                        If scoreCount.ContainsKey(myRow.SubItems(2).Text) Then
                            Dim value As Integer = scoreCount.Item(myRow.SubItems(2).Text)
                            value += 1
                            scoreCount.Item(myRow.SubItems(2).Text) = value
                        Else
                            scoreCount.Add(myRow.SubItems(2).Text, 1)
                        End If

                    Next

                    scoreList.Sort()
                    scoreList.Reverse()

                    Dim prev As Integer = 0

                    Dim NumWin As Integer = 0

                    Dim arrList As New List(Of String)

                    For i As Integer = 0 To scoreList.Count - 1

                        'find row to remove later 
                        Dim found As ListViewItem = FindItemWithScore(listViewTemp, scoreList.Item(i))

                        'remove row found above
                        listViewTemp.Items.RemoveAt(found.Index)

                        ' Counting several distinct scores means more rows than the setting's
                        ' number can be spoken whenever ties occur. For example, 9, 9, 7, 6, 4, 2
                        ' announces all six.
                        If prev <> CInt(scoreList.Item(i)) Then
                            prev = CInt(scoreList.Item(i))
                            NumWin += 1
                        End If


                        If NumWin = 1 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        If NumWin = 2 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        If NumWin = 3 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        If NumWin = 4 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        ' Rank 5 is the highest rank kept by any branch.
                        If NumWin = 5 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If


                    Next

                    For Each pair In arrList

                        Dim temp = pair.Split("=")

                        Dim count As Integer = scoreCount.Item(temp(1).Trim)

                        If count > 1 Then

                            buffer = pair & "  tie"

                            DapiSpeak(buffer, 5000)
                            Delay(TalkDelay)

                            Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String() {Trim(temp(0)), CInt(Trim(temp(1))), 0}))


                        Else

                            DapiSpeak(pair, 5000)
                            Delay(TalkDelay)

                        End If

                    Next

                    buffer = "* End of List *"
                    DapiSpeak(buffer, 5000)

                    Form6.ListViewTiebreaker.Columns(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

                Catch FExc As Exception
                    MessageBox.Show("Error reading file." & FExc.Message)
                End Try

            End If

            'Winners of 2nd Place

            If My.Settings.TopNumPlayers = 2 Then


                ' The same steps as the top-3 branch, keeping only ranks 1 and 2.
                Dim buffer As String = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
                ' a 5 second timeout
                DapiSpeak(buffer, 5000)
                Delay(TalkDelay)

                Try

                    Dim scoreList As New ArrayList
                    Dim listViewTemp As New ListView
                    Dim scoreCount As New Dictionary(Of Integer, Integer)

                    For Each myRow As ListViewItem In ListView1.Items

                        scoreList.Add(CInt(myRow.SubItems(2).Text))

                        listViewTemp.Items.Add(myRow.Clone)

                        If scoreCount.ContainsKey(myRow.SubItems(2).Text) Then
                            Dim value As Integer = scoreCount.Item(myRow.SubItems(2).Text)
                            value += 1
                            scoreCount.Item(myRow.SubItems(2).Text) = value
                        Else
                            scoreCount.Add(myRow.SubItems(2).Text, 1)
                        End If

                    Next

                    scoreList.Sort()
                    scoreList.Reverse()

                    Dim prev As Integer = 0

                    Dim NumWin As Integer = 0

                    Dim arrList As New List(Of String)

                    For i As Integer = 0 To scoreList.Count - 1

                        'find row to remove later 
                        Dim found As ListViewItem = FindItemWithScore(listViewTemp, scoreList.Item(i))

                        'remove row found above
                        listViewTemp.Items.RemoveAt(found.Index)

                        If prev <> CInt(scoreList.Item(i)) Then
                            prev = CInt(scoreList.Item(i))
                            NumWin += 1
                        End If


                        ' With 10, 10, 8, 5 the ranks are 1, 1, 2, 3, so three names are spoken,
                        ' and the two 10s are marked as a tie and sent to the tiebreaker list.
                        If NumWin = 1 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If

                        If NumWin = 2 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If


                    Next

                    For Each pair In arrList

                        Dim temp = pair.Split("=")

                        Dim count As Integer = scoreCount.Item(temp(1).Trim)

                        If count > 1 Then

                            buffer = pair & "  tie"

                            DapiSpeak(buffer, 5000)
                            Delay(TalkDelay)

                            Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String() {Trim(temp(0)), CInt(Trim(temp(1))), 0}))


                        Else

                            DapiSpeak(pair, 5000)
                            Delay(TalkDelay)

                        End If

                    Next

                    buffer = "* End of List *"
                    DapiSpeak(buffer, 5000)

                    Form6.ListViewTiebreaker.Columns(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

                Catch FExc As Exception
                    MessageBox.Show("Error reading file." & FExc.Message)
                End Try

            End If

            'Winner of 1st Place

            If My.Settings.TopNumPlayers = 1 Then


                ' The wording is singular here, but more than one name is still spoken when
                ' several rows share the top score.
                Dim buffer As String = "The Top " & My.Settings.TopNumPlayers & " Winner is... "
                ' a 5 second timeout
                DapiSpeak(buffer, 5000)
                Delay(TalkDelay)

                Try

                    Dim scoreList As New ArrayList
                    Dim listViewTemp As New ListView
                    Dim scoreCount As New Dictionary(Of Integer, Integer)

                    For Each myRow As ListViewItem In ListView1.Items

                        scoreList.Add(CInt(myRow.SubItems(2).Text))

                        listViewTemp.Items.Add(myRow.Clone)

                        If scoreCount.ContainsKey(myRow.SubItems(2).Text) Then
                            Dim value As Integer = scoreCount.Item(myRow.SubItems(2).Text)
                            value += 1
                            scoreCount.Item(myRow.SubItems(2).Text) = value
                        Else
                            scoreCount.Add(myRow.SubItems(2).Text, 1)
                        End If

                    Next

                    scoreList.Sort()
                    scoreList.Reverse()

                    Dim prev As Integer = 0

                    Dim NumWin As Integer = 0

                    Dim arrList As New List(Of String)

                    For i As Integer = 0 To scoreList.Count - 1

                        'find row to remove later 
                        Dim found As ListViewItem = FindItemWithScore(listViewTemp, scoreList.Item(i))

                        'remove row found above
                        listViewTemp.Items.RemoveAt(found.Index)

                        If prev <> CInt(scoreList.Item(i)) Then
                            prev = CInt(scoreList.Item(i))
                            NumWin += 1
                        End If


                        ' Only rank 1 is kept. If the top score is shared, every holder is spoken
                        ' with "tie" and added to the tiebreaker list.
                        If NumWin = 1 Then
                            arrList.Add(found.SubItems(0).Text & " = " & found.SubItems(2).Text)
                        End If


                    Next

                    For Each pair In arrList

                        Dim temp = pair.Split("=")

                        Dim count As Integer = scoreCount.Item(temp(1).Trim)

                        If count > 1 Then

                            buffer = pair & "  tie"

                            DapiSpeak(buffer, 5000)
                            Delay(TalkDelay)

                            Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String() {Trim(temp(0)), CInt(Trim(temp(1))), 0}))


                        Else

                            DapiSpeak(pair, 5000)
                            Delay(TalkDelay)

                        End If

                    Next

                    buffer = "* End of List *"
                    DapiSpeak(buffer, 5000)

                    ' The header is updated even when no tie was found; it then shows only the
                    ' rows already in the list.
                    Form6.ListViewTiebreaker.Columns(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

                Catch FExc As Exception
                    MessageBox.Show("Error reading file." & FExc.Message)
                End Try

            End If

        End If

    End Sub


    ''' <summary>
    ''' The first row whose points column (2, or the one given) holds this score. Only that column is
    ''' searched, since the same number can stand in another column, such as the tokens or the name.
    ''' </summary>
    Private Function FindItemWithScore(ByVal rows As ListView, ByVal score As Integer, Optional ByVal column As Integer = 2) As ListViewItem
        ' First throws when no row matches. In the handler a row always remains, because each
        ' score in the sorted list came from one cloned row and exactly one matching row is
        ' removed per score. CInt is applied to each row's column text as it is examined, so a
        ' non-numeric cell raises an exception before the match is reached.
        Return rows.Items.Cast(Of ListViewItem)().First(Function(row) CInt(row.SubItems(column).Text) = score)
    End Function

End Class
