' Announces by speech the players who hold the top places in the player list, then the DP winners,
' and deletes selected players on request. The ranking handler copies settings into form fields
' and then runs one of five near-identical blocks, chosen by the TopNumPlayers setting. Each block
' ranks players by the numeric text in column 2 of ListView1, and places are counted per distinct
' score so tied players share a place. Each announcement is passed to DapiSpeak and followed by a
' Module1.Delay call, and ListDPWinners runs at the end of the same click. Deletion refreshes the
' header count and calls AddScores when dicPlayerDeck has entries.
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings are copied into the form fields first because the later Delay calls read TalkDelay,
    ''' not the setting itself. A TopNumPlayers value outside 1 to 5 matches none of the blocks
    ''' below, so on such a value only the DP winners are spoken.
    ''' </summary>
    Private Sub ListTopAndDPWinnersToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ListTopAndDPWinnersToolStripMenuItem.Click
        ' TalkDelay is the pause passed to Module1.Delay after each spoken line in this handler
        ' and in ListDPWinners.
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        TopNumPlayers = My.Settings.TopNumPlayers
        ' An empty list ends the handler here with a warning, so nothing is spoken and
        ' ListDPWinners is not reached either.
        If ListView1.Items.Count = 0 Then
            Dim message As String = "No players in the list!"
            Dim caption As String = "Players not found!"
            Dim buttons As MessageBoxButtons = MessageBoxButtons.OK
            Dim result As DialogResult
            ' Display the MessageBox.
            result = MessageBox.Show(message, caption, buttons, MessageBoxIcon.Warning)
            Return
        End If

        ' This is the three-place block. The blocks for 4, 5, 2 and 1 repeat the same steps and
        ' differ only in how many placerCount values they keep, plus the singular wording in the
        ' one-place block, so a change to the ranking must be made in all five.
        If My.Settings.TopNumPlayers = 3 Then
            Dim Sp = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
            DapiSpeak(Sp, 5000)
            Module1.Delay(TalkDelay)
            ' Any failure inside the Try, such as column 2 text that CInt cannot convert, ends the
            ' block with a message box. By that point the opening line has already been spoken,
            ' but no names have been.
            Try
                Dim scoreList As ArrayList = New ArrayList()
                Dim lstItem As ListViewItem
                ' listViewTemp holds copies so that found entries can be removed during the
                ' ranking without changing ListView1.
                Dim listViewTemp As ListView = New ListView()
                Dim scoreCount As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()

                ' Column 2 holds the score and must be numeric text. scoreCount counts how many
                ' players share each score, so 25, 25, 10 gives {25:2, 10:1}.
                For Each lstItem In ListView1.Items
                    scoreList.Add(CInt(lstItem.SubItems.Item(2).Text))
                    ' Clone is needed because a ListViewItem can belong to only one ListView at a
                    ' time, and ListView1 must keep its own items.
                    listViewTemp.Items.Add(lstItem.Clone)
                    If scoreCount.ContainsKey(CInt(lstItem.SubItems.Item(2).Text)) Then
                        Dim tot As Integer = scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text))
                        tot = tot + 1
                        scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text)) = tot
                    Else
                        scoreCount.Add(CInt(lstItem.SubItems.Item(2).Text), 1)
                    End If
                Next

                ' Sort followed by Reverse gives the scores in descending order, so 10, 25, 30, 25
                ' becomes 30, 25, 25, 10. The entries are Integers from CInt, so the order is
                ' numeric rather than textual.
                scoreList.Sort()
                scoreList.Reverse()

                ' highscore holds the score of the current place. placerCount holds the number of
                ' distinct scores seen so far, which is also the place of the player being
                ' handled.
                Dim highscore As Integer = 0, i As Integer, placerCount As Integer = 0
                Dim arrayListPlaces As List(Of String) = New List(Of String)
                ' Each sorted score is matched back to exactly one player, so every player in the
                ' list is visited once.
                For i = 0 To scoreList.Count - 1
                    ' The match is on the points column alone, searched from the start. Removing
                    ' each found item lets the next player with the same score be found rather than
                    ' the same one again.
                    Dim itm As ListViewItem = FindItemWithScore(listViewTemp, scoreList(i))
                    listViewTemp.Items.RemoveAt(itm.Index)
                    ' placerCount rises only when the score changes, so equal scores share one
                    ' place. Tracing 30, 25, 25, 10 gives places 1, 2, 2, 3.
                    If (highscore <> CInt(scoreList(i))) Then
                        highscore = CInt(scoreList(i))
                        placerCount = placerCount + 1
                    End If

                    ' The checks keep any player whose place is 1 to 3, so more than three names
                    ' can be spoken when places are shared. With 30, 25, 25, 10, 5 the first four
                    ' players are kept and the player with 5 is not. Players below the last kept
                    ' place are still looped over but are not added.
                    If (placerCount = 1) Then
                        ' Each entry is the column 0 text, then " = ", then the score text. The
                        ' tie check below reads the score back out of this format.
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                    If (placerCount = 2) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)

                    End If
                    If (placerCount = 3) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                Next
                ' Entries are spoken in the order they were added, which is highest score first.
                For Each item As String In arrayListPlaces
                    ' Splitting on '=' and trimming recovers the score, so "P1 = 25" gives "25" at
                    ' index 1. scoreCount then gives the number of players in the whole list who
                    ' share that score.
                    Dim nameAndScore As String() = item.Split(New Char() {"="c})
                    Dim tieCount As Integer = scoreCount.Item(CInt(nameAndScore(1).Trim()))
                    ' Because whole places are kept, every player at a shared score is in the list
                    ' and is announced with "tie", as both entries at 25 are in the trace above.
                    If tieCount > 1 Then
                        Sp = item & "  tie"
                        DapiSpeak(Sp, 5000)
                        Module1.Delay(TalkDelay)
                    Else
                        DapiSpeak(item, 5000)
                        Module1.Delay(TalkDelay)
                    End If
                Next
                ' A closing line marks the end of the ranking. The Delay after it uses 1 instead
                ' of TalkDelay.
                Sp = "** End of List **"
                DapiSpeak(Sp, 5000)
                Module1.Delay(1)

            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)
            End Try
        End If
        ' Four-place block: the same steps as the three-place block, keeping places 1 to 4.
        If My.Settings.TopNumPlayers = 4 Then
            Dim Sp = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
            DapiSpeak(Sp, 5000)
            Module1.Delay(TalkDelay)
            Try
                Dim scoreList As ArrayList = New ArrayList()
                Dim lstItem As ListViewItem
                Dim listViewTemp As ListView = New ListView()
                Dim scoreCount As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()

                For Each lstItem In ListView1.Items
                    scoreList.Add(CInt(lstItem.SubItems.Item(2).Text))
                    listViewTemp.Items.Add(lstItem.Clone)
                    If scoreCount.ContainsKey(CInt(lstItem.SubItems.Item(2).Text)) Then
                        Dim tot As Integer = scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text))
                        tot = tot + 1
                        scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text)) = tot
                    Else
                        scoreCount.Add(CInt(lstItem.SubItems.Item(2).Text), 1)
                    End If
                Next

                scoreList.Sort()
                scoreList.Reverse()

                Dim highscore As Integer = 0, i As Integer, placerCount As Integer = 0
                Dim arrayListPlaces As List(Of String) = New List(Of String)
                For i = 0 To scoreList.Count - 1
                    Dim itm As ListViewItem = FindItemWithScore(listViewTemp, scoreList(i))
                    listViewTemp.Items.RemoveAt(itm.Index)
                    If (highscore <> CInt(scoreList(i))) Then
                        highscore = CInt(scoreList(i))
                        placerCount = placerCount + 1
                    End If

                    If (placerCount = 1) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                    If (placerCount = 2) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)

                    End If
                    If (placerCount = 3) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                    ' Only this block and the five-place block keep a fourth place.
                    If (placerCount = 4) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                Next
                For Each item As String In arrayListPlaces
                    Dim nameAndScore As String() = item.Split(New Char() {"="c})
                    Dim tieCount As Integer = scoreCount.Item(CInt(nameAndScore(1).Trim()))
                    If tieCount > 1 Then
                        Sp = item & "  tie"
                        DapiSpeak(Sp, 5000)
                        Module1.Delay(TalkDelay)
                    Else
                        DapiSpeak(item, 5000)
                        Module1.Delay(TalkDelay)
                    End If
                Next
                Sp = "** End of List **"
                DapiSpeak(Sp, 5000)
                Module1.Delay(1)

            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)
            End Try
        End If
        ' Five-place block: the same steps, keeping places 1 to 5.
        If My.Settings.TopNumPlayers = 5 Then
            Dim Sp = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
            DapiSpeak(Sp, 5000)
            Module1.Delay(TalkDelay)
            Try
                Dim scoreList As ArrayList = New ArrayList()
                Dim lstItem As ListViewItem
                Dim listViewTemp As ListView = New ListView()
                Dim scoreCount As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()

                For Each lstItem In ListView1.Items
                    scoreList.Add(CInt(lstItem.SubItems.Item(2).Text))
                    listViewTemp.Items.Add(lstItem.Clone)
                    If scoreCount.ContainsKey(CInt(lstItem.SubItems.Item(2).Text)) Then
                        Dim tot As Integer = scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text))
                        tot = tot + 1
                        scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text)) = tot
                    Else
                        scoreCount.Add(CInt(lstItem.SubItems.Item(2).Text), 1)
                    End If
                Next

                scoreList.Sort()
                scoreList.Reverse()

                Dim highscore As Integer = 0, i As Integer, placerCount As Integer = 0
                Dim arrayListPlaces As List(Of String) = New List(Of String)
                For i = 0 To scoreList.Count - 1
                    Dim itm As ListViewItem = FindItemWithScore(listViewTemp, scoreList(i))
                    listViewTemp.Items.RemoveAt(itm.Index)
                    If (highscore <> CInt(scoreList(i))) Then
                        highscore = CInt(scoreList(i))
                        placerCount = placerCount + 1
                    End If

                    If (placerCount = 1) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                    If (placerCount = 2) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)

                    End If
                    If (placerCount = 3) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                    If (placerCount = 4) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                    If (placerCount = 5) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                Next
                For Each item As String In arrayListPlaces
                    Dim nameAndScore As String() = item.Split(New Char() {"="c})
                    Dim tieCount As Integer = scoreCount.Item(CInt(nameAndScore(1).Trim()))
                    If tieCount > 1 Then
                        Sp = item & "  tie"
                        DapiSpeak(Sp, 5000)
                        Module1.Delay(TalkDelay)
                    Else
                        DapiSpeak(item, 5000)
                        Module1.Delay(TalkDelay)
                    End If
                Next
                Sp = "** End of List **"
                DapiSpeak(Sp, 5000)
                Module1.Delay(1)

            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)
            End Try
        End If
        ' Two-place block: the same steps, keeping only places 1 and 2.
        If My.Settings.TopNumPlayers = 2 Then
            Dim Sp = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
            DapiSpeak(Sp, 5000)
            Module1.Delay(TalkDelay)
            Try
                Dim scoreList As ArrayList = New ArrayList()
                Dim lstItem As ListViewItem
                Dim listViewTemp As ListView = New ListView()
                Dim scoreCount As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()

                For Each lstItem In ListView1.Items
                    scoreList.Add(CInt(lstItem.SubItems.Item(2).Text))
                    listViewTemp.Items.Add(lstItem.Clone)
                    If scoreCount.ContainsKey(CInt(lstItem.SubItems.Item(2).Text)) Then
                        Dim tot As Integer = scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text))
                        tot = tot + 1
                        scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text)) = tot
                    Else
                        scoreCount.Add(CInt(lstItem.SubItems.Item(2).Text), 1)
                    End If
                Next

                scoreList.Sort()
                scoreList.Reverse()

                Dim highscore As Integer = 0, i As Integer, placerCount As Integer = 0
                Dim arrayListPlaces As List(Of String) = New List(Of String)
                For i = 0 To scoreList.Count - 1
                    Dim itm As ListViewItem = FindItemWithScore(listViewTemp, scoreList(i))
                    listViewTemp.Items.RemoveAt(itm.Index)
                    If (highscore <> CInt(scoreList(i))) Then
                        highscore = CInt(scoreList(i))
                        placerCount = placerCount + 1
                    End If

                    If (placerCount = 1) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                    If (placerCount = 2) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)

                    End If
                Next
                For Each item As String In arrayListPlaces
                    Dim nameAndScore As String() = item.Split(New Char() {"="c})
                    Dim tieCount As Integer = scoreCount.Item(CInt(nameAndScore(1).Trim()))
                    If tieCount > 1 Then
                        Sp = item & "  tie"
                        DapiSpeak(Sp, 5000)
                        Module1.Delay(TalkDelay)
                    Else
                        DapiSpeak(item, 5000)
                        Module1.Delay(TalkDelay)
                    End If
                Next
                Sp = "** End of List **"
                DapiSpeak(Sp, 5000)
                Module1.Delay(1)

            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)
            End Try
        End If
        ' One-place block: it speaks "Winner is" in the singular and keeps only the players who
        ' share the top score. Several names can still be spoken when the top score is tied.
        If My.Settings.TopNumPlayers = 1 Then
            Dim Sp = "The Top " & My.Settings.TopNumPlayers & " Winner is... "
            DapiSpeak(Sp, 5000)
            Module1.Delay(TalkDelay)
            Try
                Dim scoreList As ArrayList = New ArrayList()
                Dim lstItem As ListViewItem
                Dim listViewTemp As ListView = New ListView()
                Dim scoreCount As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()

                For Each lstItem In ListView1.Items
                    scoreList.Add(CInt(lstItem.SubItems.Item(2).Text))
                    listViewTemp.Items.Add(lstItem.Clone)
                    If scoreCount.ContainsKey(CInt(lstItem.SubItems.Item(2).Text)) Then
                        Dim tot As Integer = scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text))
                        tot = tot + 1
                        scoreCount.Item(CInt(lstItem.SubItems.Item(2).Text)) = tot
                    Else
                        scoreCount.Add(CInt(lstItem.SubItems.Item(2).Text), 1)
                    End If
                Next

                scoreList.Sort()
                scoreList.Reverse()

                Dim highscore As Integer = 0, i As Integer, placerCount As Integer = 0
                Dim arrayListPlaces As List(Of String) = New List(Of String)
                For i = 0 To scoreList.Count - 1
                    Dim itm As ListViewItem = FindItemWithScore(listViewTemp, scoreList(i))
                    listViewTemp.Items.RemoveAt(itm.Index)
                    If (highscore <> CInt(scoreList(i))) Then
                        highscore = CInt(scoreList(i))
                        placerCount = placerCount + 1
                    End If

                    If (placerCount = 1) Then
                        arrayListPlaces.Add(itm.SubItems(0).Text & " = " & itm.SubItems.Item(2).Text)
                    End If
                Next
                For Each item As String In arrayListPlaces
                    Dim nameAndScore As String() = item.Split(New Char() {"="c})
                    Dim tieCount As Integer = scoreCount.Item(CInt(nameAndScore(1).Trim()))
                    If tieCount > 1 Then
                        Sp = item & "  tie"
                        DapiSpeak(Sp, 5000)
                        Module1.Delay(TalkDelay)
                    Else
                        DapiSpeak(item, 5000)
                        Module1.Delay(TalkDelay)
                    End If
                Next
                Sp = "** End of List **"
                DapiSpeak(Sp, 5000)
                Module1.Delay(1)

            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)
            End Try
        End If
        ' This line is reached after whichever block ran, and also when TopNumPlayers matched none
        ' of them. It is not reached after the empty-list return above.
        ListDPWinners()
    End Sub

    ''' <summary>
    ''' Speaks the DP winners called so far, or warns when none has been called.
    ''' </summary>
    Private Sub ListDPWinners()
        ' count resolves to Count because Visual Basic names are not case-sensitive. With no
        ' entries, the warning is shown and not even the heading is spoken.
        If dpWinners.count = 0 Then
            Dim message As String = "No players have been called!"
            Dim caption As String = "Players not found!"
            Dim buttons As MessageBoxButtons = MessageBoxButtons.OK
            Dim result As DialogResult
            ' Display the MessageBox.
            result = MessageBox.Show(message, caption, buttons, MessageBoxIcon.Warning)
            Return
        End If
        Dim txt = "The DP Winners are... "
        DapiSpeak(txt, 5000)
        Module1.Delay(TalkDelay)
        ' Each entry is read as text split on '|', and only the part before the first '|' is
        ' spoken. An entry with no '|' gives a one-element array and is spoken whole.
        For Each Player In dpWinners
            Dim called As String = Player
            Dim nameAndRound As String() = called.Split(New Char() {"|"c})
            DapiSpeak(nameAndRound(0), 5000)
            Module1.Delay(TalkDelay)
        Next
        txt = "** End of List **"
        ' Unlike the ranking blocks, no Delay call follows this closing line.
        DapiSpeak(txt, 5000)
    End Sub

    ''' <summary>
    ''' Asks for confirmation for each selected player and removes the ones confirmed, speaking each
    ''' removal. It then refreshes the header count and, when dicPlayerDeck has entries, calls
    ''' AddScores.
    ''' </summary>
    Private Sub DeletePlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePlayerToolStripMenuItem.Click

        ' The warning does not return from the handler. With nothing selected, the loop below runs
        ' zero times, and the header refresh and the AddScores check still run.
        If ListView1.SelectedItems.Count < 1 Then
            Dim msg As String = "No player is selected to delete!"
            Dim title As String = "No Selected Player!"
            Dim buttons As MessageBoxButtons = MessageBoxButtons.OK
            Dim result As DialogResult
            ' Display the MessageBox.
            result = MessageBox.Show(msg, title, buttons, MessageBoxIcon.Warning)
        End If

        For Each listitem As ListViewItem In ListView1.SelectedItems
            Dim msg As String = "Are you sure you want to delete " & listitem.Text & "?"
            Dim title As String = "Delete Player?"
            Dim buttons As MessageBoxButtons = MessageBoxButtons.YesNo
            Dim result As DialogResult
            ' Display the MessageBox.
            result = MessageBox.Show(msg, title, buttons, MessageBoxIcon.Question)
            ' Only a Yes answer removes the item. No leaves the item in place and moves on to the
            ' next selected player.
            If result = DialogResult.Yes Then
                listitem.Remove()
                ' listitem.Text is still read after Remove because removing an item from its
                ' ListView does not clear the item's own text.
                Dim txt As String = "x " & listitem.Text & " has been deleted from the game x"
                DapiSpeak(txt, 5000)
                Module1.Delay(TalkDelay)
            End If
        Next

        ' The column 0 header shows the remaining count, for example "Players 7" after one of
        ' eight players is deleted. It is rewritten even when nothing was deleted.
        ListView1.Columns(0).Text = "Players " & ListView1.Items.Count

        ' AddScores runs only when dicPlayerDeck holds at least one entry, and it runs after any
        ' deletions, so it works on the updated ListView1.
        If (dicPlayerDeck.Count > 0) Then
            AddScores()
        End If

    End Sub

End Class
