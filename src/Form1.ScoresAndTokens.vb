' Scores each round for the players listed in ListView1. Each row keeps fixed subitem columns:
' tokens in 1, running total in 2, cards in 4, three-of-a-kind text in 5, a sent flag in 7, a stop
' flag in 8, round score in 11 and a three-of-a-kind count in 12. CheckSends or CheckSends2 reads
' the chat text and takes each player's latest SpinSend line for the current round into that row.
' CheckAllSent2 or the override menu then closes the round, and the host presses the
' three-of-a-kind button and then the lost-token button, each enabling the next. AddScores saves
' the rows after each step, and monthly totals go to a separate pipe-delimited file.
Imports System.IO

Partial Public Class Form1
 
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rewrites the save file with one encrypted line per row. Each line holds the thirteen row
    ''' subitems, with the player's deck cards from dicPlayerDeck placed between subitems 11 and 12,
    ''' and a pipe after every field. Any exception is shown in a message box, and lines written
    ''' before it stay in the file because Using still closes the writer.
    ''' </summary>
    Sub AddScores()

        Try
            Dim theline As String
            ' CreateText replaces any existing file, so the file always reflects only the current
            ' rows and no earlier contents survive.
            Using writer As StreamWriter = File.CreateText(Application.StartupPath & "\StopTheBus.rbu")
                Dim encryptedstr As String
                theline = ""
                encryptedstr = ""

                For index = 0 To ListView1.Items.Count - 1
                    Dim item As ListViewItem = ListView1.Items(index)
                    theline = item.SubItems(0).Text & "|" & item.SubItems(1).Text & "|" & item.SubItems(2).Text & "|" & item.SubItems(3).Text & "|" & item.SubItems(4).Text & "|" & item.SubItems(5).Text & "|" & item.SubItems(6).Text & "|" & item.SubItems(7).Text & "|" & item.SubItems(8).Text & "|" & item.SubItems(9).Text & "|" & item.SubItems(10).Text & "|" & item.SubItems(11).Text & "|" & dicPlayerDeck(item.SubItems(0).Text).DeckCards & "|" & item.SubItems(12).Text & "|"
                    ' The whole line is encrypted before it is written, so the file never holds a
                    ' plain row.
                    encryptedstr = EncryptSpin(theline)
                    writer.WriteLine(encryptedstr)
                Next

            End Using

        Catch myException As Exception
            MessageBox.Show(myException.Message)
        End Try

    End Sub

    ''' <summary>
    ''' For each player not yet flagged as sent, scans the chat text back to the current round's
    ''' announcement for that player's SpinSend line. The first valid line it finds is taken into
    ''' the row, and the round is then closed through CheckAllSent.
    ''' </summary>
    Sub CheckSends()

        ' The delays are read again from settings on every call, so changes apply without a
        ' restart.
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim buffer As String
        ' A buffer of null characters is passed to DapiGetText together with its length.
        buffer = New String(Chr(0), 32678)


        ' The text is placed in RichTextBox1 so that its Lines can be scanned line by line below.
        RichTextBox1.Text = DapiGetText(buffer, Len(buffer), 5000)
        For jj = 0 To ListView1.Items.Count - 1

            Dim player As String = ListView1.Items(jj).Text
            Dim checkESPText As String = "ESP from " & player & ": SpinSend|"
            ' The scan runs from the newest line backwards, so the first match is the player's
            ' latest send, and it stops at the announcement for eachRound so sends from earlier
            ' rounds are never read.
            For kk = RichTextBox1.Lines.Length - 1 To 0 Step -1
                Dim line As String = RichTextBox1.Lines(kk)

                If line.Contains("** Get Your Cards for Round " & eachRound & " and Send in Your Results **") Then
                    Exit For
                End If

                ' Subitem 7 must hold "True" or "False", because VB converts the text to Boolean
                ' here. A player already accepted is skipped.
                If ListView1.Items(jj).SubItems(7).Text = True Then
                    Exit For
                End If


                If line.StartsWith(checkESPText) Then


                    ' The text after the prefix is split on pipes, and only its first piece is the
                    ' encrypted part, which decrypts to a pipe-delimited record.
                    Dim payload As String = line.Substring(checkESPText.Length)
                    Dim fields As String()
                    fields = payload.Split("|")

                    Dim decstr As String
                    decstr = DecryptSpin(fields(0))
                    fields = decstr.Split("|")

                    Dim score As Integer
                    ' The record needs at least five fields with an integer score first. Otherwise
                    ' this player's search ends, and no earlier line is tried.
                    If fields.Length < 5 OrElse Not Integer.TryParse(fields(0), score) Then
                        Exit For
                    End If

                    ' The fifth field must match subitem 9 of the row, or the send is rejected.
                    If fields(4) <> ListView1.Items(jj).SubItems(9).Text Then
                        Exit For
                    End If

                    ListView1.Items(jj).SubItems(4).Text = fields(2)

                    If ListView1.Items(jj).SubItems(2).Text <> "" Then
                        ' The string score is added numerically to the running total, so a total
                        ' of "12" and a score of "5" give 17.
                        ListView1.Items(jj).SubItems(2).Text = CInt(ListView1.Items(jj).SubItems(2).Text) + fields(0)
                    Else
                        ListView1.Items(jj).SubItems(2).Text = fields(0)
                    End If

                    ListView1.Items(jj).SubItems(11).Text = fields(0)

                    ListView1.Items(jj).SubItems(8).Text = fields(3)

                    ' A true fourth field gives the player a new deck, shuffled twice, in place of
                    ' any deck they had.
                    If fields(3) = True Then
                        Dim cardDeck As DeckOfCards = New DeckOfCards
                        cardDeck.ShuffleCards()
                        cardDeck.ShuffleCards()

                        If Me.dicPlayerDeck.ContainsKey(player) Then
                            Me.dicPlayerDeck(player) = cardDeck
                        Else
                            Me.dicPlayerDeck.Add(player, cardDeck)

                        End If
                    End If

                    ' The row is flagged as sent, so later calls skip this player.
                    ListView1.Items(jj).SubItems(7).Text = True

                    Check3OfKind(fields(2), jj)
                    ' At most one send is accepted per player on each call.
                    Exit For
                End If



            Next

        Next

        CheckAllSent()

    End Sub

    ''' <summary>
    ''' Same scan and rules as CheckSends. The difference is that it ends with CheckAllSent2.
    ''' </summary>
    Sub CheckSends2()

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim buffer As String
        buffer = New String(Chr(0), 32678)


        RichTextBox1.Text = DapiGetText(buffer, Len(buffer), 5000)
        For jj = 0 To ListView1.Items.Count - 1

            Dim player As String = ListView1.Items(jj).Text
            Dim checkESPText As String = "ESP from " & player & ": SpinSend|"
            For kk = RichTextBox1.Lines.Length - 1 To 0 Step -1
                Dim line As String = RichTextBox1.Lines(kk)

                If line.Contains("** Get Your Cards for Round " & eachRound & " and Send in Your Results **") Then
                    Exit For
                End If

                If ListView1.Items(jj).SubItems(7).Text = True Then
                    Exit For
                End If


                If line.StartsWith(checkESPText) Then



                    Dim payload As String = line.Substring(checkESPText.Length)

                    Dim fields As String()
                    fields = payload.Split("|")

                    Dim decstr As String



                    decstr = DecryptSpin(fields(0))


                    fields = decstr.Split("|")

                    Dim score As Integer
                    If fields.Length < 5 OrElse Not Integer.TryParse(fields(0), score) Then
                        Exit For
                    End If

                    If fields(4) <> ListView1.Items(jj).SubItems(9).Text Then
                        Exit For
                    End If

                    ListView1.Items(jj).SubItems(4).Text = fields(2)

                    If ListView1.Items(jj).SubItems(2).Text <> "" Then
                        ListView1.Items(jj).SubItems(2).Text = CInt(ListView1.Items(jj).SubItems(2).Text) + fields(0)
                    Else
                        ListView1.Items(jj).SubItems(2).Text = fields(0)
                    End If


                    ListView1.Items(jj).SubItems(11).Text = fields(0)

                    ListView1.Items(jj).SubItems(8).Text = fields(3)

                    If fields(3) = True Then
                        Dim cardDeck As DeckOfCards = New DeckOfCards
                        cardDeck.ShuffleCards()
                        cardDeck.ShuffleCards()

                        If Me.dicPlayerDeck.ContainsKey(player) Then
                            Me.dicPlayerDeck(player) = cardDeck
                        Else
                            Me.dicPlayerDeck.Add(player, cardDeck)

                        End If
                    End If


                    ListView1.Items(jj).SubItems(7).Text = True


                    Check3OfKind(fields(2), jj)
                    Exit For
                End If



            Next

        Next

        CheckAllSent2()

    End Sub


    ''' <summary>
    ''' Decides whether every row is flagged as sent and then ends the round. It announces the round
    ''' end, saves the rows, stops Timer1, disables Check Sends and moves focus to the
    ''' three-of-a-kind button. Both branches take these same steps.
    ''' </summary>
    Sub CheckAllSent2()

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim allSent As Boolean = True
        Dim sendcount As Integer = 0
        Dim ii As Integer

        ' Any row whose flag reads False clears allSent.
        For ii = 0 To ListView1.Items.Count - 1

            If ListView1.Items(ii).SubItems(7).Text = False Then
                allSent = False
            End If
        Next

        ' allSent is set again when the number of True flags reaches the row count.
        For ii = 0 To ListView1.Items.Count - 1

            If ListView1.Items(ii).SubItems(7).Text = True Then
                sendcount = sendcount + 1

                If sendcount = ListView1.Items.Count Then
                    allSent = True
                End If
            End If
        Next

        If allSent = True Then

            Delay(TalkDelay)

            DapiSpeak("Round is Finished and Adding Scores", 5000)

            AddScores()


            Timer1.Stop()
            btnCheckSends.Enabled = False
            btnList3OfaKind.Enabled = True
            btnList3OfaKind.Select()
            ' On the last round, Next Round stays disabled, and the lost-token step relies on this
            ' to decide whether to subtract tokens.
            If eachRound = numRounds Then
                btnNextRound.Enabled = False
            End If
        Else


            Delay(TalkDelay)

            DapiSpeak("Round is Finished and Adding Scores", 5000)

            AddScores()


            Timer1.Stop()
            btnCheckSends.Enabled = False
            btnList3OfaKind.Enabled = True
            btnList3OfaKind.Select()
            If eachRound = numRounds Then
                btnNextRound.Enabled = False
            End If

        End If


    End Sub


    ''' <summary>
    ''' Groups players by round score (subitem 11) in dicLowestPlayer. Each key is a score, and its
    ''' value is a comma-joined list of "name:stopflag" entries, so A (10, False) and B (10, True)
    ''' give 10 → "A:False,B:True". A non-numeric score makes Convert.ToInt32 throw.
    ''' </summary>
    Private Sub GetLowestPlayers()

        dicLowestPlayer.Clear()
        For iindex = 0 To ListView1.Items.Count - 1
            If dicLowestPlayer.ContainsKey(Convert.ToInt32(ListView1.Items(iindex).SubItems(11).Text)) = False Then
                dicLowestPlayer.Add(Convert.ToInt32(ListView1.Items(iindex).SubItems(11).Text), ListView1.Items(iindex).SubItems(0).Text & ":" & ListView1.Items(iindex).SubItems(8).Text)
            Else
                Dim tempint As Integer = Convert.ToInt32(ListView1.Items(iindex).SubItems(11).Text)
                Dim tempstr As String = dicLowestPlayer.Item(tempint)
                tempstr = tempstr + "," + ListView1.Items(iindex).SubItems(0).Text & ":" & ListView1.Items(iindex).SubItems(8).Text
                dicLowestPlayer(tempint) = tempstr
            End If
        Next

    End Sub

    ''' <summary>
    ''' Checks the cards text for three cards of the same rank. The text is split on commas, piece 0
    ''' is ignored, and the second character of pieces 1 to 3 is compared. For example ",SK,HK,DK"
    ''' stores "SK HK DK" in subitem 5. Fewer than four pieces, or any card shorter than two
    ''' characters, leaves the row unchanged.
    ''' </summary>
    Private Sub Check3OfKind(ByVal card As String, ByVal index As Integer)
        Dim strArray As String()
        strArray = card.Split(",")

        If strArray.Length < 4 OrElse strArray(1).Length < 2 OrElse strArray(2).Length < 2 OrElse strArray(3).Length < 2 Then
            Return
        End If

        If strArray(1)(1) = strArray(2)(1) And strArray(2)(1) = strArray(3)(1) Then
            ListView1.Items(index).SubItems(5).Text = strArray(1) & " " & strArray(2) & " " & strArray(3)

        End If

    End Sub


    ''' <summary>
    ''' Announces every row whose subitem 5 is not "0", meaning it holds three-of-a-kind cards, and
    ''' adds one to that row's count in subitem 12. Afterwards it enables the lost-token step.
    ''' </summary>
    Private Sub btnList3OfaKind_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnList3OfaKind.MouseClick

        Dim Is3OfKind As Boolean = False
        Dim myStr As String = ""
        DapiSpeak("3-of-a-Kind for Round " & eachRound & "... ", 5000)
        Delay(TalkDelay)

        For j = 0 To ListView1.Items.Count - 1
            If ListView1.Items(j).SubItems(5).Text <> "0" Then

                Dim player As String
                player = ListView1.Items(j).Text

                Dim strArray As String()
                strArray = ListView1.Items(j).SubItems(5).Text.Split(" ")
                Dim cardstr As String = ""
                Dim sstr As String = ""
                For Each strCard As String In strArray

                    ' The second character is the rank, and K, Q, J and T are spoken as words
                    ' while other ranks are spoken as they stand. The first character picks the
                    ' suit, so "SK HK DK" is spoken as King of Spades, King of Hearts, King of
                    ' Diamonds.
                    sstr = IIf(strCard(1).ToString = "K", "King", strCard(1))
                    sstr = IIf(strCard(1).ToString = "Q", "Queen", sstr)
                    sstr = IIf(strCard(1).ToString = "J", "Jack", sstr)
                    sstr = IIf(strCard(1).ToString = "T", "Ten", sstr)

                    Select Case strCard(0).ToString
                        Case "S"
                            cardstr = cardstr + sstr & " of Spades, "
                        Case "H"
                            cardstr = cardstr + sstr & " of Hearts, "
                        Case "D"
                            cardstr = cardstr + sstr & " of Diamonds, "
                        Case "C"
                            cardstr = cardstr + sstr & " of Clubs, "
                    End Select
                Next



                ' TrimEnd removes the trailing comma and space left by the last card.
                myStr = (player & " - " & cardstr.TrimEnd(", ".ToCharArray()))
                DapiSpeak(myStr, 5000)

                Delay(TalkDelay)
                ' The text is added to as a number, and the sum is stored back as text.
                ListView1.Items(j).SubItems(12).Text += 1

                Is3OfKind = True


            End If
        Next


        If Is3OfKind Then
            DapiSpeak("End of List", 5000)

            ' The rows are saved only when at least one player had three of a kind.
            AddScores()
        Else
            DapiSpeak("No Player got 3-of-a-Kind this Round", 5000)
            Delay(TalkDelay)
        End If


        btnListLostToken.Enabled = True
        btnList3OfaKind.Enabled = False
    End Sub


    ''' <summary>
    ''' Announces the round's scores from highest to lowest when a player who sent results also
    ''' stopped the bus, and the lowest group loses a token. Afterwards it sets the round buttons
    ''' and removes players who have no tokens left.
    ''' </summary>
    Private Sub btnListLostToken_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnListLostToken.MouseClick
        Dim StopthebusGotToken As Boolean = False
        Dim sendCount As Integer = 0
        For j = 0 To ListView1.Items.Count - 1

            ' Only rows flagged as sent are checked for the stop flag.
            If ListView1.Items(j).SubItems(7).Text = True Then
                sendCount = sendCount + 1
                If ListView1.Items(j).SubItems(8).Text = True Then
                    StopthebusGotToken = True
                End If

            End If

        Next


        If StopthebusGotToken Then

            GetLowestPlayers()

            If dicLowestPlayer.Count > 0 Then


                Dim cnt As Integer = 1
                DapiSpeak("Stop the Bus for Round " & eachRound & "... ", 5000)
                Delay(TalkDelay)
                Dim keyName As Integer
                Dim keyList As List(Of Integer)
                ' The scores are sorted and then reversed into descending order, so the lowest
                ' group comes last and cnt reaches dicLowestPlayer.Count on it. For example, keys
                ' 30 and 12 speak 30 first, and everyone scoring 12 loses a token.
                keyList = dicLowestPlayer.Keys.ToList()
                keyList.Sort()
                keyList.Reverse()

                For Each keyName In keyList

                    Dim valueName As String = dicLowestPlayer(keyName)
                    Dim strArraySameScore As String()
                    Dim strArray As String()

                    strArraySameScore = valueName.Split(",")


                    If cnt = dicLowestPlayer.Count Then
                        For Each value1 As String In strArraySameScore

                            ' Each entry splits into its name and its stop flag, and the flag text
                            ' decides whether "Stopped the Bus" is also spoken.
                            strArray = value1.Split(":")
                            If strArray(1) = "True" Then
                                DapiSpeak(strArray(0) & " - " & keyName & " - Stopped the Bus - Lost a Token", 5000)
                            Else
                                DapiSpeak(strArray(0) & " - " & keyName & " - Lost a Token", 5000)
                            End If
                            Delay(TalkDelay)

                            Dim findItem As ListViewItem
                            ' The row is found by player name, and a name with no row is skipped.
                            findItem = ListView1.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(row) row.Text = strArray(0))
                            If findItem IsNot Nothing Then
                                ' A token is subtracted only while Next Round is disabled. While
                                ' it is enabled, the count is left as it is.
                                If btnNextRound.Enabled = True Then
                                    findItem.SubItems(1).Text = findItem.SubItems(1).Text
                                Else
                                    findItem.SubItems(1).Text -= 1
                                End If

                            End If

                        Next
                    Else
                        For Each value1 As String In strArraySameScore

                            strArray = value1.Split(":")
                            If strArray(1) = "True" Then
                                DapiSpeak(strArray(0) & " - " & keyName & " - Stopped the Bus", 5000)
                                Delay(TalkDelay)
                            Else
                                DapiSpeak(strArray(0) & " - " & keyName, 5000)
                                Delay(TalkDelay)

                            End If

                        Next
                    End If
                    cnt += 1
                Next
                DapiSpeak("End of List", 5000)
            Else
                DapiSpeak("Stop the Bus for Round " & eachRound & "... ", 5000)
                Delay(TalkDelay)
                DapiSpeak("No Player Stopped the Bus this Round", 5000)
            End If

        Else
            DapiSpeak("Stop the Bus for Round " & eachRound & "... ", 5000)
            Delay(TalkDelay)
            DapiSpeak("No Player Stopped the Bus this Round", 5000)
        End If

        ' The label texts are compared as strings to decide whether more rounds remain, which
        ' controls the Next Round and registration buttons.
        If lblRound.Text <> lblRounds.Text Then
            btnNextRound.Enabled = True
            btnNextRound.Text = "Next Round"
            btnAskForRegisters.Enabled = True
        Else
            btnNextRound.Enabled = False
            btnAskForRegisters.Enabled = False
        End If

        ' This runs after the token changes above, so players who have just dropped to zero are
        ' removed in the same step.
        LostAllTokensAndOffTheBus()

    End Sub

    ''' <summary>
    ''' Resets the score, three-of-a-kind, flags, round score and count for every row whose token
    ''' count is 0. It then names those players aloud and saves the rows.
    ''' </summary>
    Sub LostAllTokensAndOffTheBus()

        Dim tokenOffBusStr As String = ""

        For j = 0 To ListView1.Items.Count - 1
            Dim player As String

            player = ListView1.Items(j).Text

            ' The token text is compared numerically with 0.
            If ListView1.Items(j).SubItems(1).Text = 0 Then
                ListView1.Items(j).SubItems(2).Text = 0
                ListView1.Items(j).SubItems(5).Text = 0

                ListView1.Items(j).SubItems(7).Text = False

                ListView1.Items(j).SubItems(8).Text = False

                ListView1.Items(j).SubItems(11).Text = 0

                ListView1.Items(j).SubItems(12).Text = 0
                ' Each player's name is followed by a comma, and the list is split on commas below
                ' to speak each name.
                tokenOffBusStr = tokenOffBusStr & player & ","
            End If
        Next

        If tokenOffBusStr <> "" Then
            Delay(TalkDelay)
            DapiSpeak("The Following Players Lost All Tokens and Off the Bus... ", 5000)
            Delay(TalkDelay)

            Dim strArray1 As String()

            strArray1 = tokenOffBusStr.Split(",")
            For Each item3 As String In strArray1

                DapiSpeak(item3, 5000)
                Delay(TalkDelay)
            Next
            DapiSpeak("End of List", 5000)

            Delay(TalkDelay)
            DapiSpeak("Sorry, you did not make it home.", 5000)
        End If

        ' The rows are saved even when no player was removed.
        AddScores()

    End Sub

    ''' <summary>
    ''' Sends an ESP reminder to each player whose sent flag is False, waiting ESPDelay between
    ''' messages.
    ''' </summary>
    Private Sub ESPToSendInResultsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ESPToSendInResultsToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        For ii = 0 To ListView1.Items.Count - 1
            If ListView1.Items(ii).SubItems(7).Text = False Then
                DapiESP(ListView1.Items(ii).SubItems(0).Text, "Please Send in Your Results Now!", 5000)
                Delay(ESPDelay)
            End If
        Next


    End Sub

    ''' <summary>
    ''' Marks every player as sent and ends the round with the same steps as CheckAllSent2, even
    ''' though no results were received.
    ''' </summary>
    Private Sub OverrideCheckSendsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OverrideCheckSendsToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        For ii = 0 To ListView1.Items.Count - 1
            If ListView1.Items(ii).SubItems(7).Text = False Then
                ListView1.Items(ii).SubItems(7).Text = True
            End If
        Next

        DapiSpeak("Host Overrides Check Sends", 5000)
        Delay(TalkDelay)
        DapiSpeak("** Check OK **", 5000)
        Delay(TalkDelay)

        DapiSpeak("Round is Finished and Adding Scores", 5000)


        AddScores()
        Timer1.Stop()
        btnList3OfaKind.Enabled = True
        btnList3OfaKind.Select()
        btnCheckSends.Enabled = False
        If eachRound = numRounds Then
            btnNextRound.Enabled = False
        End If

    End Sub

    Private Sub PauseAndResumeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PauseAndResumeToolStripMenuItem.Click
        ' Pausing is refused once five seconds or fewer remain, and lblTime.Text is compared as a
        ' number.
        If lblTime.Text > 5 Then
            If My.Settings.AutoCountEnabled = "Yes" Then
                ' Whether the countdown is paused or resumed depends on Timer1's current state.
                If Timer1.Enabled = True Then
                    Timer1.Stop()
                    DapiSpeak("* Auto Countdown is Paused at " & lblTime.Text & " Seconds *", 5000)
                Else
                    Timer1.Start()
                    DapiSpeak("* Auto Countdown is Resumed at " & lblTime.Text & " Seconds *", 5000)
                End If
            Else
                Dim msg As String = "Auto Countdown must be enabled to pause and resume!"
                Dim title As String = "Auto Countdown Not Enabled!"
                Dim reply As System.Windows.Forms.DialogResult = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        Else
            DapiSpeak("* Pause Not Allowed During Last 5 Seconds *", 5000)
        End If

    End Sub

    ''' <summary>
    ''' Shows Form5 with the jackpot total stored in settings.
    ''' </summary>
    Private Sub JackpotToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles JackpotToolStripMenuItem.Click
        Form5.Show()
        Form5.TextBoxTotalJackpotAmount.Text = My.Settings.JackpotTotal

    End Sub

    ''' <summary>
    ''' Reloads dicMonthlyScores from Monthly.txt in the working directory, not the startup folder
    ''' used by AddScores. Each non-empty line is "name|score|". A repeated name makes Add throw,
    ''' and a non-numeric score makes CInt throw.
    ''' </summary>
    Private Sub LoadData()

        Me.dicMonthlyScores.Clear()
        If System.IO.File.Exists("Monthly.txt") = True Then
            Dim fileReader As System.IO.StreamReader
            fileReader = New System.IO.StreamReader("Monthly.txt")


            Dim line As String
            line = fileReader.ReadLine()

            While line IsNot Nothing

                If line <> "" Then
                    Dim result As String()
                    result = line.Split("|")
                    Me.dicMonthlyScores.Add(result(0), CInt(result(1)))
                End If
                line = fileReader.ReadLine()

            End While
            fileReader.Close()
        End If


    End Sub

    ''' <summary>
    ''' After the host confirms, adds each player's running total (subitem 2) to their monthly
    ''' score, or adds them as a new entry, and then saves the file. Any exception, such as an empty
    ''' total failing CInt, is shown in a message box.
    ''' </summary>
    Private Sub AddMonthlyScoresToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddMonthlyScoresToolStripMenuItem.Click
        Try
            Dim msg As String = "Are you sure you want to Add to Monthly Scores?"
            Dim title As String = "Add to Monthly Scores?"
            Dim response As System.Windows.Forms.DialogResult
            response = MessageBox.Show(msg, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = DialogResult.Yes Then
                ' The file is reloaded first so that the totals are added to the saved values and
                ' not to stale ones.
                LoadData()
                For Each item As ListViewItem In ListView1.Items

                    Dim key As String = item.Text
                    Dim valueScore As Integer = CInt(item.SubItems(2).Text)


                    If Me.dicMonthlyScores.ContainsKey(key) Then
                        Dim val As Integer = Me.dicMonthlyScores(key)
                        val = (val + valueScore)
                        Me.dicMonthlyScores(key) = val
                    Else
                        Me.dicMonthlyScores.Add(key, valueScore)
                    End If

                Next
                WritePlayerData()
                Delay(TalkDelay)
                DapiSpeak("Current scores have been added to the Monthly scores.", 5000)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites Monthly.txt with one "name|score|" line per entry, the same format LoadData
    ''' reads.
    ''' </summary>
    Private Sub WritePlayerData()

        Dim writer As System.IO.StreamWriter
        writer = New System.IO.StreamWriter("Monthly.txt")
        Dim item As KeyValuePair(Of String, Integer)
        For Each item In dicMonthlyScores
            writer.WriteLine(item.Key & "|" & item.Value & "|")
        Next
        writer.Close()

    End Sub

End Class
