' These Windows Forms handlers run a chat-hosted game. The registration button reads the chat
' transcript from newest line to oldest. For each new player it adds a ListView1 row and a
' shuffled deck in dicPlayerDeck, sends them a private confirmation, and then rewrites every row
' as an encrypted line in StopTheBus.rbu. The list button decrypts that file and speaks each
' player name. The nine macro buttons speak a stored multi-line setting one line at a time. Every
' handler reloads TalkDelay and ESPDelay from settings first, so edited delays apply on the next
' click.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub btnGetRegisters_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGetRegisters.MouseClick
        ' Ascending sorting keeps rows ordered by player name as they are added, whatever order
        ' the transcript yields them in.
        ListView1.Sorting = SortOrder.Ascending
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        btnNextRound.Enabled = True
        btnNextRound.Select()

        ' DapiGetText gets this buffer, its length and 5000, and its result replaces RichTextBox1.
        ' Each click therefore rescans the whole captured transcript rather than only new lines.
        Dim Buffer = New String(Chr(0), 32678) 'allocate space for 32678 chars
        RichTextBox1.Text = DapiGetText(Buffer, Len(Buffer), 5000)

        Dim i, pos, pos2, pos3, pos4 As Integer
        Dim msg As String
        Dim arrmsg() As String
        Dim found As Boolean
        Dim UName As String
        Dim x As Integer
        Dim lstRow As ListViewItem
        Dim newdeck As DeckOfCards

        'From the bottom up please
        For i = RichTextBox1.Lines.Length - 1 To 0 Step -1
            msg = RichTextBox1.Lines(i)
            pos = msg.IndexOf("Register my bus pass please!")
            pos2 = msg.IndexOf("has been deleted from the game x")

            'stop if registrations are closed
            If pos2 <> -1 Then
                Exit For
            End If

            pos3 = msg.IndexOf("<system>: From")
            'stop at a system message
            If pos3 <> -1 Then
                Exit For
            End If

            ' A line holding this longer phrase also contains the registration phrase, but this
            ' check runs first. Such a line ends the scan instead of registering anyone.
            pos4 = msg.IndexOf("Message: Register my bus pass please!")
            'stop if it recalls earlier registering
            If pos4 <> -1 Then
                Exit For
            End If

            Dim pos5 As Integer = msg.IndexOf("** Stop the Bus Hoster v1.03")
            'stop processing older than last new game
            If pos5 <> -1 Then
                Exit For
            End If

            'identify the current registration message
            If pos <> -1 Then

                'Assumes WASD; even though pattern could be used in any voice agent. Could remedy by adding variable for vzChatName
                If msg.StartsWith("ESP to") Then
                    Continue For
                End If

                'parse this msg and add an entry in ListView1
                arrmsg = msg.Split(":")
                ' The name is the text before the first colon with its first 9 characters dropped.
                ' A 12-character prefix gives a 3-character name, and fewer than 9 characters
                ' makes Substring throw.
                UName = arrmsg(0).Substring(9)

                'Check if already on List
                found = False
                ' An exact text match against existing rows means a player who registers twice, or
                ' who is already listed from an earlier click, gets only one row.
                For x = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(x).Text = UName Then
                        found = True
                        Exit For
                    End If
                Next

                'if not already in List, add them now
                If found = False Then
                    ' After the name the row holds subitems 1 to 12, in this fixed order. The save
                    ' code below relies on these indexes, so adding or reordering columns changes
                    ' the file layout.
                    lstRow = New ListViewItem(UName)
                    'We will set index 1 to 3 for Magical Orb to expect numbers higher than zero
                    lstRow.SubItems.Add(3)
                    lstRow.SubItems.Add(0)
                    lstRow.SubItems.Add(0)
                    lstRow.SubItems.Add(0)
                    lstRow.SubItems.Add(0)
                    lstRow.SubItems.Add(0)
                    lstRow.SubItems.Add(False)
                    lstRow.SubItems.Add(False)
                    lstRow.SubItems.Add("x")
                    'vote values
                    lstRow.SubItems.Add(0)
                    lstRow.SubItems.Add(0)
                    lstRow.SubItems.Add(0)
                    ListView1.Items.Add(lstRow)

                    'assign a deck of cards to this new player
                    newdeck = New DeckOfCards
                    ' Dictionary.Add throws if UName is already a key, so dicPlayerDeck must stay
                    ' in step with the ListView rows checked above.
                    newdeck.ShuffleCards()
                    newdeck.ShuffleCards()
                    dicPlayerDeck.Add(UName, newdeck)

                    'Report registration to the just added player
                    Dim s As String = "Registration received! ³"
                    ' The pause after each private message paces consecutive confirmations when
                    ' several players register in one scan.
                    DapiESP(UName, s, 5000)
                    Delay(ESPDelay)
                End If


            End If

        Next

        'set the name of the first column to the number of players
        ListView1.Columns(0).Text = "Players " & ListView1.Items.Count

        'Save to disk
        Try
            ' CreateText overwrites the file, so each click rewrites the full current player list,
            ' not just the new names.
            Using outputFile As StreamWriter = File.CreateText(Application.StartupPath & "\StopTheBus.rbu")
                Dim temp As String = ""
                Dim encrypted As String = ""
                Dim ctr As Integer

                For ctr = 0 To ListView1.Items.Count - 1
                    Dim item As ListViewItem = ListView1.Items.Item(ctr)

                    ' Each record has the name, subitems 1 to 11, the deck's DeckCards, subitem 12
                    ' and a trailing pipe. Splitting it gives 15 parts, with the deck at part 12
                    ' and an empty last part. A row without a dicPlayerDeck entry throws here.
                    temp = item.SubItems(0).Text & "|" &
                        item.SubItems(1).Text & "|" &
                        item.SubItems(2).Text & "|" &
                        item.SubItems(3).Text & "|" &
                        item.SubItems(4).Text & "|" &
                        item.SubItems(5).Text & "|" &
                        item.SubItems(6).Text & "|" &
                        item.SubItems(7).Text & "|" &
                        item.SubItems(8).Text & "|" &
                        item.SubItems(9).Text & "|" &
                        item.SubItems(10).Text & "|" &
                        item.SubItems(11).Text & "|" &
                        dicPlayerDeck(item.SubItems(0).Text).DeckCards & "|" &
                        item.SubItems(12).Text & "|"
                    ' Each line is encrypted on its own, so the reader can take one line at a time
                    ' and pass it to DecryptSpin.
                    encrypted = EncryptSpin(temp)
                    outputFile.WriteLine(encrypted)
                Next
            End Using
        Catch ex As Exception
            ' Any failure during the save is only shown to the user. Lines already written stay in
            ' the file, and the registrations made above are kept.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnListPlayers_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnListPlayers.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        ' With no rows, only a dialog appears and nothing is spoken.
        If ListView1.Items.Count = 0 Then
            Dim result As DialogResult = MessageBox.Show("No players in the list!",
                                    "Players not found!",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Exclamation)
        Else
            Dim s As String = "Players on the List... "
            DapiSpeak(s, 5000)
            Delay(TalkDelay)
            Dim fp As System.IO.StreamReader
            Dim i As Integer

            Try
                ' Names come from the saved file, not from ListView1. They match the list as of
                ' the last registration save.
                fp = New System.IO.StreamReader(Application.StartupPath & "\" & "StopTheBus.rbu")
                Dim nextP As String = ""
                Dim nextC As String = ""
                Dim msgArr() As String
                Dim msg As String

                Do While fp.Peek() <> -1
                    nextP = fp.ReadLine
                    nextC = DecryptSpin(nextP)
                    ' Part 0 of the decrypted record is the player name written first by the save
                    ' code.
                    msgArr = nextC.Split("|")
                    msg = msgArr(0).ToString
                    DapiSpeak(msg, 5000)
                    Delay(TalkDelay)

                Loop

                fp.Close()
            Catch ex As Exception
                ' A read or decrypt error ends the spoken list early, but the closing
                ' announcements below still run.
                MessageBox.Show("Error reading file." & ex.Message)
            End Try

            s = "** End of List **"
            DapiSpeak(s, 5000)
            Delay(TalkDelay)
            ' The spoken count comes from ListView1, so it can differ from the number of names
            ' read if the file is out of date.
            i = ListView1.Items.Count
            s = "Number of Players is " & i
            DapiSpeak(s, 5000)
        End If

    End Sub

    Private Sub btnMacro1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro1.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        ' StringReader splits the stored macro text into lines, and ReadLine returns Nothing after
        ' the last one. An empty setting speaks nothing, while a blank middle line is still spoken
        ' as an empty string.
        Dim sr As New System.IO.StringReader(My.Settings.MacroOne)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            ' Each line waits TalkDelay after speaking, so an n-line macro takes about n times
            ' TalkDelay.
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub

    Private Sub btnMacro2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro2.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ' This works like macro one but reads MacroTwo.
        Dim sr As New System.IO.StringReader(My.Settings.MacroTwo)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub

    Private Sub btnMacro3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro3.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ' This works like macro one but reads MacroThree.
        Dim sr As New System.IO.StringReader(My.Settings.MacroThree)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub

    Private Sub btnMacro4_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro4.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ' This works like macro one but reads MacroFour.
        Dim sr As New System.IO.StringReader(My.Settings.MacroFour)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub

    Private Sub btnMacro5_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro5.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ' This works like macro one but reads MacroFive.
        Dim sr As New System.IO.StringReader(My.Settings.MacroFive)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub

    Private Sub btnMacro6_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro6.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ' This works like macro one but reads MacroSix.
        Dim sr As New System.IO.StringReader(My.Settings.MacroSix)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub

    Private Sub btnMacro7_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro7.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ' This works like macro one but reads MacroSeven.
        Dim sr As New System.IO.StringReader(My.Settings.MacroSeven)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub

    Private Sub btnMacro8_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro8.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ' This works like macro one but reads MacroEight.
        Dim sr As New System.IO.StringReader(My.Settings.MacroEight)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub

    Private Sub btnMacro9_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacro9.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        ' This works like macro one but reads MacroNine, the last of the nine macro buttons.
        Dim sr As New System.IO.StringReader(My.Settings.MacroNine)
        Dim s As String
        Do
            s = sr.ReadLine()
            If s Is Nothing Then
                Exit Do
            End If
            DapiSpeak(s, 5000)
            Delay(TalkDelay)

        Loop
    End Sub


End Class
