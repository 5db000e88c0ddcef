Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles all three jobs of this button, chosen by its caption: "Send Cards" deals the next
    ''' round, "New Round" confirms and deals the first round, and "Next Round" asks for registers
    ''' and changes the caption to "Send Cards". The "Next Round" test comes last, so the caption it
    ''' sets is not seen again by the earlier tests during the same click. Dealing needs the next
    ''' click.
    ''' </summary>
    Private Sub btnNextRound_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNextRound.MouseClick
        If btnNextRound.Text = "Send Cards" Then
            RandomLastCharacter()
            'Code to send cards to all players
            TalkDelay = My.Settings.TalkDelay
            ESPDelay = My.Settings.ESPDelay
            ' The round label serves as the counter: a label showing "2" becomes 3 here and is
            ' written back.
            eachRound = (lblRound.Text) + 1
            lblRound.Text = eachRound
            numRounds = My.Settings.Rounds
            lblRounds.Text = numRounds

            btnNextRound.Enabled = False
            btnAskForRegisters.Enabled = False
            btnGetRegisters.Enabled = False
            btnList3OfaKind.Enabled = False
            btnListLostToken.Enabled = False

            ' intRound is a separate deal counter. A value of 1 means this is the first deal,
            ' which forces full five-card hands below.
            intRound = intRound + 1

            Dim shuffleAll As Boolean
            shuffleAll = False
            ' A single row with its reset flag (column 8) set is enough to reshuffle the whole
            ' table. All stored decks are discarded at once, and the loop stops at the first
            ' flagged row. CBool throws if the cell text is not a Boolean.
            For o = 0 To ListView1.Items.Count - 1
                If CBool(ListView1.Items(o).SubItems(8).Text) Then
                    shuffleAll = True
                    dicPlayerDeck.Clear()
                    Exit For
                End If
            Next
            ' Columns 5 and 11 are zeroed on the first deal or a full reshuffle. Column 11 later
            ' holds each player's last round score.
            If intRound = 1 Or shuffleAll Then
                DapiSpeak("** Shuffling Cards for New Play **", 5000)
                Delay(1.5)
                For i = 0 To ListView1.Items.Count - 1
                    ListView1.Items(i).SubItems(5).Text = 0
                    ListView1.Items(i).SubItems(11).Text = 0
                Next
            End If
            DapiSpeak("** Starting Round " & eachRound & " of " & numRounds & " **", 5000)
            Delay(TalkDelay)
            DapiSpeak("** Sending Cards in... **", 5000)
            Delay(1)
            DapiSpeak("** 3 **", 5000)
            Delay(1)
            DapiSpeak("** 2 **", 5000)
            Delay(1)
            DapiSpeak("** 1 **", 5000)
            Delay(1)
            DapiSpeak("** Sending Cards - Please Wait... **", 5000)
            Delay(1)
            ' Runs while messages are being sent, so its Tick handler keeps dismissing any "ESP
            ' Mail" window by clicking Cancel. It is stopped again once every player has been sent
            ' cards.
            TimerCancelESPMail.Enabled = True
            TimerCancelESPMail.Start()

            Dim k As Integer
            Dim player As String
            Dim deal As String
            Dim dealtString As String

            For k = 0 To ListView1.Items.Count - 1
                player = ListView1.Items(k).Text
                dealtString = "Spin|"
                deal = ""
                'Is this a new player?
                If shuffleAll Or intRound = 1 Or ListView1.Items(k).SubItems(3).Text = "0" Then
                    'Yes, Create a card deck for this player
                    If shuffleAll Then
                        ' A new deck is built only during a full reshuffle. In the other
                        ' fresh-hand cases, dicPlayerDeck must already hold a deck under this
                        ' player's name, or the Item lookups below fail.
                        Dim newDeck As New DeckOfCards
                        newDeck.ShuffleCards()
                        newDeck.ShuffleCards()
                        dicPlayerDeck.Add(player, newDeck)
                    End If
                    'Yes, Deal new player five cards (start game rule)
                    deal = "Y,"
                    ' Takes up to five cards and stops early once DeckState is empty. A full deal
                    ' gives "Y,c1,c2,c3,c4,c5," and the trailing comma is trimmed later.
                    Dim c As Integer
                    For c = 0 To 4
                        If dicPlayerDeck.Item(player).DeckState = "" Then
                            Exit For
                        Else
                            Dim dealCard As PlayingCard
                            dealCard = dicPlayerDeck.Item(player).TakeCard
                            deal = deal & dealCard.ToString & ","
                        End If
                    Next
                Else
                    'No, Mark difference between round cards (Y) and dealt cards (fifth character) 
                    If ListView1.Items(k).SubItems(4).Text.Split(",")(0) = "Y" Then 'If players original round cards contain a Y
                        ' The player's stored hand starts with Y, so the Y marker is kept and two
                        ' fresh cards are added after it.
                        deal = ListView1.Items(k).SubItems(4).Text.Split(",")(0) & ","
                        Dim c As Integer
                        For c = 0 To 1
                            If dicPlayerDeck.Item(player).DeckState = "" Then
                                Exit For
                            Else
                                Dim dealCardY As PlayingCard
                                dealCardY = dicPlayerDeck.Item(player).TakeCard
                                deal = deal & dealCardY.ToString & ","
                            End If
                        Next
                    Else
                        ' Carries the stored hand's first field and adds a single card with no
                        ' trailing comma.
                        deal = ListView1.Items(k).SubItems(4).Text.Split(",")(0) & ","
                        Dim dealCardN As PlayingCard
                        dealCardN = dicPlayerDeck.Item(player).TakeCard
                        deal = deal & dealCardN.ToString
                    End If
                End If

                ' A player is only sent anything while their deck still has cards after this deal.
                ' Otherwise their row is left untouched, including the results flag in column 7.
                If dicPlayerDeck.Item(player).DeckState <> "" Then
                    deal = deal.TrimEnd(",")
                    Dim cards() As String = deal.Split(",")
                    ' Covers the fresh-hand cases. For "Y,a,b,c,d,e", cards(0) is Y, and column 10
                    ' gets the last three cards "c,d,e" while the whole deal replaces column 4.
                    If intRound = 1 Or shuffleAll Or CBool(ListView1.Items(k).SubItems(8).Text) Or ListView1.Items(k).SubItems(3).Text = "0" Then 'Round 1, New Play, Reset Cards or New Player
                        ListView1.Items(k).SubItems(10).Text = cards(3) & "," & cards(4) & "," & cards(5)
                        ListView1.Items(k).SubItems(4).Text = deal
                    Else
                        ' Otherwise, fields 1 to 3 of the stored hand (column 4, which
                        ' btnCheckSends overwrites with the player's remaining cards) are appended
                        ' to the new cards. For example, stored "Y,p,q,r" and deal "Y,s,t" give
                        ' "Y,s,t,p,q,r", with "p,q,r" kept in column 10.
                        cards = ListView1.Items(k).SubItems(4).Text.Split(",")
                        ListView1.Items(k).SubItems(10).Text = cards(1) & "," & cards(2) & "," & cards(3)
                        deal = deal & "," & cards(1) & "," & cards(2) & "," & cards(3)
                    End If
                    ' Column 3 records the deal counter at which this player was last dealt. A "0"
                    ' there is treated above as a new player who needs a full hand.
                    ListView1.Items(k).SubItems(3).Text = intRound
                    If CBool(ListView1.Items(k).SubItems(8).Text) Then 'Is this a reset?
                        ListView1.Items(k).SubItems(8).Text = False 'Yes, Reset Cards Mark 
                    End If
                    ' Column 9 keeps this round's letter, which btnCheckSends compares against
                    ' each reply to reject stale ones.
                    ListView1.Items(k).SubItems(9).Text = My.Settings.LastCharacter
                    ' Builds the plaintext as pipe-separated fields: the cards, the deal counter,
                    ' column 2 (running total), column 1, the reshuffle flag and the round letter.
                    ' The ciphertext is sent behind the "Spin|" prefix to the name in column 0 and
                    ' also kept in column 6.
                    deal = deal & "|" & intRound & "|" & ListView1.Items(k).SubItems(2).Text & "|" & ListView1.Items(k).SubItems(1).Text & "|" & shuffleAll & "|" & My.Settings.LastCharacter & "|"
                    dealtString = dealtString & EncryptSpin(deal)
                    ListView1.Items(k).SubItems(6).Text = EncryptSpin(deal)
                    DapiESP(ListView1.Items(k).SubItems(0).Text, dealtString, 5000)
                    Delay(ESPDelay)
                    ' Cleared after every send. Only btnCheckSends sets it back to True when it
                    ' finds a matching reply.
                    ListView1.Items(k).SubItems(7).Text = False 'Flag has sent in results as false.  Return ESP will set actual true
                End If
            Next
            btnCheckSends.Enabled = True
            btnCheckSends.Select()
            DapiSpeak("** Get Your Cards for Round " & eachRound & " and Send in Your Results **", 5000)
            Delay(TalkDelay)
            If AutoActive = "Yes" Then
                DapiSpeak("* Auto Countdown is " & AutoCountdown & " Seconds *", 5000)
            End If
            TimerCancelESPMail.Enabled = False
            TimerCancelESPMail.Stop()
            Delay(TalkDelay)
            AutoDeletePlayer()
            ' Resets the countdown display. Timer1 runs only when lblTimer is enabled, and the
            ' display drops by one immediately when it starts.
            lblTime.Text = AutoCountdown
            Delay(0.75)
            If lblTimer.Enabled Then
                Timer1.Start()
                lblTime.Text = lblTime.Text - 1
            Else
                Timer1.Stop()
            End If

            AddScores()

        End If
        ' First-round path. It asks for confirmation and refuses an empty player list, then deals
        ' much like the "Send Cards" path. Here the fresh-hand test uses the reset flag in column
        ' 8 instead of a "0" in column 3, and fewer buttons are disabled.
        If btnNextRound.Text = "New Round" Then
            Dim Message, Title As String
            Dim MyValue As DialogResult
            Message = "Are you sure you want to start?"
            Title = "Start Game?"
            MyValue = MessageBox.Show(Message, Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If MyValue = DialogResult.No Then
                'Do nothing - just return to form
            Else
                'Code to send cards to all players
                TalkDelay = My.Settings.TalkDelay
                ESPDelay = My.Settings.ESPDelay
                If ListView1.Items.Count = 0 Then
                    Dim Message2, Title2 As String
                    Dim MyValue2 As DialogResult
                    Message2 = "No players in the list!"
                    Title2 = "Players not found!"
                    MyValue2 = MessageBox.Show(Message2, Title2, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    RandomLastCharacter()
                    TalkDelay = My.Settings.TalkDelay
                    ESPDelay = My.Settings.ESPDelay
                    eachRound = (lblRound.Text) + 1
                    lblRound.Text = eachRound
                    numRounds = My.Settings.Rounds
                    lblRounds.Text = numRounds

                    btnNextRound.Enabled = False
                    btnAskForRegisters.Enabled = False
                    btnGetRegisters.Enabled = False

                    intRound = intRound + 1

                    Dim shuffleAll As Boolean
                    shuffleAll = False
                    For i = 0 To ListView1.Items.Count - 1
                        If CBool(ListView1.Items(i).SubItems(8).Text) Then
                            shuffleAll = True
                            dicPlayerDeck.Clear()
                            Exit For
                        End If
                    Next
                    If intRound = 1 Or shuffleAll Then
                        DapiSpeak("** Shuffling Cards for New Play **", 5000)
                        Delay(1.5)
                        For i = 0 To ListView1.Items.Count - 1
                            ListView1.Items(i).SubItems(5).Text = 0
                            ListView1.Items(i).SubItems(11).Text = 0
                        Next
                    End If
                    DapiSpeak("** Starting Round " & eachRound & " of " & numRounds & " **", 5000)
                    Delay(TalkDelay)
                    DapiSpeak("** Sending Cards in... **", 5000)
                    Delay(1)
                    DapiSpeak("** 3 **", 5000)
                    Delay(1)
                    DapiSpeak("** 2 **", 5000)
                    Delay(1)
                    DapiSpeak("** 1 **", 5000)
                    Delay(1)
                    DapiSpeak("** Sending Cards - Please Wait... **", 5000)
                    Delay(1)
                    TimerCancelESPMail.Enabled = True
                    TimerCancelESPMail.Start()

                    Dim k As Integer
                    Dim player As String
                    Dim deal As String
                    Dim dealtString As String

                    For k = 0 To ListView1.Items.Count - 1
                        player = ListView1.Items(k).Text
                        dealtString = "Spin|"
                        deal = ""
                        'Is this a new player?
                        If intRound = 1 Or CBool(ListView1.Items(k).SubItems(8).Text) Or shuffleAll Then
                            'Yes, Create a card deck for this player
                            If shuffleAll Then
                                Dim newDeck As New DeckOfCards
                                newDeck.ShuffleCards()
                                newDeck.ShuffleCards()
                                dicPlayerDeck.Add(player, newDeck)
                            End If
                            'Yes, Deal new player five cards (start game rule)
                            deal = "Y,"
                            Dim c As Integer
                            For c = 0 To 4
                                If dicPlayerDeck.Item(player).DeckState = "" Then
                                    Exit For
                                Else
                                    Dim dealCard As PlayingCard
                                    dealCard = dicPlayerDeck.Item(player).TakeCard
                                    deal = deal & dealCard.ToString & ","
                                End If
                            Next
                        Else
                            'No, Mark difference between round cards (Y) and dealt cards (fifth character) 
                            If ListView1.Items(k).SubItems(4).Text.Split(",")(0) = "Y" Then 'If players original round cards contain a Y
                                deal = ListView1.Items(k).SubItems(4).Text.Split(",")(0) & ","
                                Dim c As Integer
                                For c = 0 To 1
                                    If dicPlayerDeck.Item(player).DeckState = "" Then
                                        Exit For
                                    Else
                                        Dim dealCardY As PlayingCard
                                        dealCardY = dicPlayerDeck.Item(player).TakeCard
                                        deal = deal & dealCardY.ToString & ","
                                    End If
                                Next
                            Else
                                deal = ListView1.Items(k).SubItems(4).Text.Split(",")(0) & ","
                                Dim dealCardN As PlayingCard
                                dealCardN = dicPlayerDeck.Item(player).TakeCard
                                deal = deal & dealCardN.ToString
                            End If
                        End If

                        ' Column 3 is written before the branch below, so in this path the branch
                        ' depends only on the deal counter and the reset flag.
                        If dicPlayerDeck.Item(player).DeckState <> "" Then
                            deal = deal.TrimEnd(",")
                            Dim cards() As String = deal.Split(",")
                            ListView1.Items(k).SubItems(3).Text = intRound
                            If intRound = 1 Or CBool(ListView1.Items(k).SubItems(8).Text) Then 'Round 1 or Reset Cards
                                ListView1.Items(k).SubItems(10).Text = cards(3) & "," & cards(4) & "," & cards(5)
                                ListView1.Items(k).SubItems(4).Text = deal
                            Else
                                cards = ListView1.Items(k).SubItems(4).Text.Split(",")
                                ListView1.Items(k).SubItems(10).Text = cards(1) & "," & cards(2) & "," & cards(3)
                                deal = deal & "," & cards(1) & "," & cards(2) & "," & cards(3)
                            End If
                            If CBool(ListView1.Items(k).SubItems(8).Text) Then 'Is this a reset?
                                ListView1.Items(k).SubItems(8).Text = False 'Yes, Reset Cards Mark 
                            End If
                            ListView1.Items(k).SubItems(9).Text = My.Settings.LastCharacter
                            deal = deal & "|" & intRound.ToString & "|" & ListView1.Items(k).SubItems(2).Text & "|" & ListView1.Items(k).SubItems(1).Text & "|" & shuffleAll & "|" & My.Settings.LastCharacter & "|"
                            dealtString = dealtString & EncryptSpin(deal)
                            ListView1.Items(k).SubItems(6).Text = EncryptSpin(deal)
                            DapiESP(ListView1.Items(k).SubItems(0).Text, dealtString, 5000)
                            Delay(ESPDelay)
                            ListView1.Items(k).SubItems(7).Text = False 'Flag has sent in results as false.  Return ESP will set actual true
                        End If
                    Next
                    btnCheckSends.Enabled = True
                    btnCheckSends.Select()
                    DapiSpeak("** Get Your Cards for Round " & eachRound & " and Send in Your Results **", 5000)
                    Delay(TalkDelay)
                    If AutoActive = "Yes" Then
                        DapiSpeak("* Auto Countdown is " & AutoCountdown & " Seconds *", 5000)
                    End If
                    TimerCancelESPMail.Enabled = False
                    TimerCancelESPMail.Stop()
                    Delay(TalkDelay)
                    AutoDeletePlayer()
                    lblTime.Text = AutoCountdown
                    Delay(0.75)
                    If lblTimer.Enabled Then
                        Timer1.Start()
                        lblTime.Text = lblTime.Text - 1
                    Else
                        Timer1.Stop()
                    End If
                End If
                ' Runs whenever the confirmation was not declined, including when the player list
                ' was empty.
                AddScores()
            End If
        End If
        ' Also requires the button to be enabled. CheckAllSent leaves it disabled after the last
        ' round.
        If btnNextRound.Text = "Next Round" And btnNextRound.Enabled = True Then
            'Run Ask for Registers Function 
            btnNextRound.Text = "Send Cards"
            AskRegisters()
        End If
    End Sub

    ''' <summary>
    ''' Picks the round's last character, a letter other than the last round's. Players echo it in
    ''' their results, and it is saved so that Recover brings it back.
    ''' </summary>
    Sub RandomLastCharacter()
        Do
            ' Random.Next excludes its upper bound, hence the +1 so that "Z" can be drawn. The
            ' loop redraws until the letter differs from the stored one.
            StopTheBusLastCharacter = Chr(rand.Next(Asc("A"), Asc("Z") + 1))
        Loop While StopTheBusLastCharacter = My.Settings.LastCharacter
        ' The setting is only changed and saved after a differing letter is found.
        My.Settings.LastCharacter = StopTheBusLastCharacter
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' On each tick, looks for a top-level window titled "ESP Mail" and clicks the first direct
    ''' child whose text is "Cancel". If no such window exists, the tick does nothing.
    ''' </summary>
    Private Sub TimerCancelESPMail_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCancelESPMail.Tick

        Dim espMailWindow As IntPtr
        Dim window As IntPtr
        Dim windowText As String
        espMailWindow = FindWindow(Nothing, "ESP Mail")
        If espMailWindow <> 0 Then
            For Each window In GetWindows(espMailWindow)
                windowText = GetWindowText(window)
                If windowText = "Cancel" Then
                    ' The click is sent synchronously with SendMessage, the button is set to its
                    ' pushed state, and the click is then queued again with PostMessage. The
                    ' lParam &H10001 packs client coordinates x=1 (low word) and y=1 (high word).
                    SendMessage(window, WM_LBUTTONDOWN, IntPtr.Zero, IntPtr.Zero) 'Press and release Cancel button
                    SendMessage(window, WM_LBUTTONUP, IntPtr.Zero, IntPtr.Zero)
                    SendMessage(window, BM_SETSTATE, 1, IntPtr.Zero)
                    PostMessage(window, WM_LBUTTONDOWN, 0, &H10001) 'Repeat click
                    PostMessage(window, WM_LBUTTONUP, 0, &H10001)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists only the direct children of the given window: GW_CHILD gets the first child and
    ''' GW_HWNDNEXT walks its siblings until the handle is zero. The array grows by one per child
    ''' with ReDim Preserve. It stays Nothing when there are no children.
    ''' </summary>
    Public Function GetWindows(ByVal ParentWindowHandle As IntPtr) As IntPtr()
        Dim i As Integer = 0
        Dim childWindow As IntPtr = GetWindow(ParentWindowHandle, GetWindowType.GW_CHILD)
        Dim Windows() As IntPtr
        Do Until childWindow.Equals(IntPtr.Zero)
            ReDim Preserve Windows(i)
            Windows(i) = childWindow
            childWindow = GetWindow(childWindow, GW_HWNDNEXT)
            i = i + 1
        Loop
        Return Windows
    End Function

    ''' <summary>
    ''' WM_GETTEXTLENGTH returns the length without the terminating null, so one extra character is
    ''' reserved. For "Cancel", 6 gives a 7-character buffer.
    ''' </summary>
    Public Function GetWindowText(ByVal WindowHandle As IntPtr) As String
        Dim length As IntPtr = SendMessage(WindowHandle, WM_GETTEXTLENGTH, IntPtr.Zero, IntPtr.Zero)
        Dim buffer As New System.Text.StringBuilder(length.ToInt32 + 1)
        SendMessage(WindowHandle, WM_GETTEXT, length.ToInt32 + 1, buffer)
        Return buffer.ToString
    End Function

    Private Sub GameSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GameSettingsToolStripMenuItem.Click
        ' ShowDialog is modal, so this form waits until the settings form closes.
        Form3.ShowDialog()
    End Sub

    Private Sub MacroSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MacroSettingsToolStripMenuItem.Click
        Form4.ShowDialog()
    End Sub

    ''' <summary>
    ''' Collects round results. The text fetched by DapiGetText is loaded into RichTextBox1 so its
    ''' Lines can be scanned. Each player's reply updates their row, and CheckAllSent then decides
    ''' whether the round is complete.
    ''' </summary>
    Private Sub btnCheckSends_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCheckSends.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        ' A null-filled buffer is passed together with its length, and the returned text replaces
        ' the whole box.
        Dim textBuffer As String = New String(Chr(0), 32678)
        RichTextBox1.Text = DapiGetText(textBuffer, Len(textBuffer), 5000)

        Dim j As Integer
        For j = 0 To ListView1.Items.Count - 1
            Dim checkPlayer As String = ListView1.Items(j).Text
            Dim checkESPText As String = "ESP from " & checkPlayer & ": SpinSend|"
            Dim checkESPString As String
            ' Scans from the newest line back. Only the newest matching reply after this round's
            ' announcement is considered for each player.
            For k = RichTextBox1.Lines.Length - 1 To 0 Step -1
                checkESPString = RichTextBox1.Lines(k)
                ' Must match the announcement spoken after dealing, character for character and
                ' with the same eachRound. Changing either text moves this boundary.
                If checkESPString.Contains("** Get Your Cards for Round " & eachRound & " and Send in Your Results **") Then
                    Exit For
                ElseIf CBool(ListView1.Items(j).SubItems(7).Text) Then ' This catches if the player is one who has already sent back their results.
                    Exit For
                ElseIf checkESPString.StartsWith(checkESPText) Then
                    'Found a setup results' ESP from this player.
                    Dim checkESPData() As String = checkESPString.Substring(checkESPText.Length).Split("|")
                    Dim decrypted() As String = DecryptSpin(checkESPData(0)).Split("|")
                    ' A reply carrying a letter other than this round's stops the search for this
                    ' player, so an older reply further up is never used.
                    If decrypted(4) <> ListView1.Items(j).SubItems(9).Text Then
                        Exit For
                    Else
                        ListView1.Items(j).SubItems(4).Text = decrypted(2) 'Remaining cards to be played
                        ' An empty total starts at the round score. Otherwise the score is added,
                        ' so a total of "12" plus a round score of "5" gives 17.
                        If ListView1.Items(j).SubItems(2).Text <> "" Then
                            ListView1.Items(j).SubItems(2).Text = CInt(ListView1.Items(j).SubItems(2).Text) + decrypted(0) 'Total Round Score
                        Else
                            ListView1.Items(j).SubItems(2).Text = decrypted(0)
                        End If
                        ListView1.Items(j).SubItems(11).Text = decrypted(0)
                        ListView1.Items(j).SubItems(8).Text = decrypted(3)
                        ' A player asking for a reset gets a freshly double-shuffled deck now.
                        ' Their column 8 flag also makes the next "Send Cards" reshuffle every
                        ' player.
                        If CBool(decrypted(3)) Then
                            Dim dealDeck As New DeckOfCards
                            dealDeck.ShuffleCards()
                            dealDeck.ShuffleCards()
                            If dicPlayerDeck.ContainsKey(checkPlayer) Then
                                dicPlayerDeck.Item(checkPlayer) = dealDeck
                            Else
                                dicPlayerDeck.Add(checkPlayer, dealDeck)
                            End If
                        End If
                        ListView1.Items(j).SubItems(7).Text = True 'Flags that checkesp has returned an ESP from this player
                        ' Runs only for a reply accepted in this pass, with the remaining cards
                        ' and the row index.
                        Check3OfKind(decrypted(2), j)
                        Exit For
                    End If
                End If
            Next
        Next

        Call CheckAllSent()

    End Sub

    ''' <summary>
    ''' Announces this check, then speaks the name of every player whose column 7 flag is still
    ''' False. The second loop sets CheckSent back to True only when every row's flag is True.
    ''' </summary>
    Sub CheckAllSent()
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim a As Integer
        Dim d As Integer
        Dim CheckSent As Boolean = True
        Dim skipCount As Integer = 0
        DapiSpeak("** Checking Everyone has Sent in their Results **", 5000)
        Delay(TalkDelay)
        For a = 0 To ListView1.Items.Count - 1
            If ListView1.Items(a).SubItems(7).Text = False Then
                CheckSent = False
                DapiSpeak(ListView1.Items(a).SubItems(0).Text, 5000)
                Delay(TalkDelay)
            End If
        Next
        For d = 0 To ListView1.Items.Count - 1
            If CBool(ListView1.Items(d).SubItems(7).Text) Then
                'Counts returned players to aid in overcoming deleted players and enable check all sent to return true
                skipCount = skipCount + 1
                If skipCount = ListView1.Items.Count Then
                    CheckSent = True
                End If
            End If
        Next
        ' On success, totals are added, the countdown stops, collection is disabled and listing
        ' three of a kind is enabled. On the final round (eachRound equal to numRounds), the round
        ' button stays disabled. AddScores runs in both branches.
        If CheckSent = True Then
            DapiSpeak("** Check OK **", 5000)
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
        Else
            DapiSpeak("* Please Send in Your Results Now *", 5000)
            AddScores()
        End If
    End Sub

End Class
