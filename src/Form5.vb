''' <summary>
''' Runs a jackpot tally. Get Tokens reads chat text through DapiGetText, finds the newest
''' token-transfer line and fills in the amount and sender. Add to Jackpot then speaks the donation
''' or removal through DapiSpeak and adds the signed amount to the running total. It then announces
''' the new total, saves it to settings and resets the inputs for the next transfer. The total lives
''' in TextBoxTotalJackpotAmount and is copied to My.Settings.JackpotTotal each time it is
''' announced. The window position is restored from settings on load and written back on close.
''' </summary>
Public Class Form5
    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uses the position that FormClosing stored, so the window reopens where it was left.
        Me.Location = New Point(My.Settings.JPWindowPosition.X, My.Settings.JPWindowPosition.Y)
    End Sub
    Private Sub Form5_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' This runs on every close, including the Exit button, so the stored position always
        ' reflects the last session.
        My.Settings.JPWindowPosition = New Point(Me.Location.X, Me.Location.Y)
        My.Settings.Save()
    End Sub
    Private Sub btnGetTokens_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGetTokens.MouseClick
        ' The buffer of 32678 null characters and its length are passed to DapiGetText. The
        ' returned text replaces the box contents, and everything below parses that text.
        Dim buffer As String = New String(ChrW(0), 32678)
        Dim position As Integer
        RichTextBoxJackpot.Text = DapiGetText(buffer, Len(buffer), 5000)
        ' Scanning upward means the newest transfer line wins, and Exit For stops there. If no
        ' line matches, the amount and name keep whatever they held before.
        For i As Integer = (RichTextBoxJackpot.Lines.Length - 1) To 0 Step -1 'read from the bottom up
            Dim line As String = Me.RichTextBoxJackpot.Lines(i)
            position = line.IndexOf("<system>: You've received")
            If position <> -1 Then
                ' Trimming the closing period keeps the dot off the last word of the sender's
                ' name.
                line = line.Trim("."c)
                ' Word positions assume the line starts with the marker: in "<system>: You've
                ' received 25 tokens from Ann Lee." index 3 is "25" and index 6 is "Ann". A line
                ' with fewer than seven words, or no number there, is no transfer and is passed over.
                Dim lineText As String() = line.Split(New String() {" "}, StringSplitOptions.None)
                If lineText.Length < 7 OrElse Not IsNumeric(lineText(3)) Then Continue For

                Dim tokensAmount As String = lineText(3)
                ' The control throws for values outside -1000000 to 1000000.
                NumericUpDownAmountDonated.Value = CInt(tokensAmount)
                Dim AviFirst As String = lineText(6)
                ' At most one of these three pieces is non-empty, chosen by word count: 8 words
                ' adds word 7, 9 adds words 7 and 8, and 10 adds words 7 to 9. For example, "...
                ' from Ann Lee" gives 8 words and the name "Ann Lee". With 7 words, or more than
                ' ten, only word 6 is kept.
                Dim AviMiddle As String = If(lineText.Length = 8, " " & lineText(7), "")
                Dim AviMiddleMid As String = If(lineText.Length = 9, " " & lineText(7) & " " & lineText(8), "")
                Dim AviLast As String = If(lineText.Length <> 10, "", " " & lineText(7) & " " & lineText(8) & " " & lineText(9))
                Dim senderName As String = AviFirst & AviMiddle & AviMiddleMid & AviLast
                TextBoxAvieName.Text = senderName
                Exit For
            End If
        Next
        ' Focus moves to Add to Jackpot so the parsed transfer can be confirmed next.
        btnAddToJackpot.Select()
    End Sub

    Private Sub btnAddToJackpot_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnAddToJackpot.MouseClick
        'There is no outcome for zero tokens
        If TextBoxAvieName.Text = "" Then
            ' An empty name is announced as Host.
            TextBoxAvieName.Text = "Host"
        End If

        ' The sign picks "donates" or "removes", and exactly 1 or -1 picks the singular "token".
        ' Case = 0 comes before Case Is < 1, so zero only clears the name. Every nonzero case adds
        ' the signed amount, so a total of 10 with -3 becomes 7.
        Select Case NumericUpDownAmountDonated.Value
            Case Is > 1

                DapiSpeak(TextBoxAvieName.Text & " donates " & NumericUpDownAmountDonated.Value & " tokens to the Jackpot.", 5000)
                Delay(0.5)
                ' CInt needs the total box to hold a number. The Decimal sum is written back as
                ' text.
                TextBoxTotalJackpotAmount.Text = CInt(TextBoxTotalJackpotAmount.Text) + NumericUpDownAmountDonated.Value

            Case = 1

                DapiSpeak(TextBoxAvieName.Text & " donates " & NumericUpDownAmountDonated.Value & " token to the Jackpot.", 5000)
                Delay(0.5)
                TextBoxTotalJackpotAmount.Text = CInt(TextBoxTotalJackpotAmount.Text) + NumericUpDownAmountDonated.Value

            Case = -1

                DapiSpeak(TextBoxAvieName.Text & " removes " & NumericUpDownAmountDonated.Value & " token from the Jackpot.", 5000)
                Delay(0.5)
                TextBoxTotalJackpotAmount.Text = CInt(TextBoxTotalJackpotAmount.Text) + NumericUpDownAmountDonated.Value

            Case = 0

                ' Zero still reaches the total announcement below, which speaks the unchanged
                ' total.
                TextBoxAvieName.Text = ""

            Case Is < 1

                DapiSpeak(TextBoxAvieName.Text & " removes " & NumericUpDownAmountDonated.Value & " tokens from the Jackpot.", 5000)
                Delay(0.5)
                TextBoxTotalJackpotAmount.Text = CInt(TextBoxTotalJackpotAmount.Text) + NumericUpDownAmountDonated.Value

        End Select

        Dim Selector As String = TextBoxTotalJackpotAmount.Text

        ' The text is compared numerically with the case values. The cases differ only in "token"
        ' versus "tokens", and 0 falls into Case Is < 1, so it is read as "0 tokens". Each case
        ' resets the amount and name and returns focus to Get Tokens.
        Select Case Selector
            Case Is > 1

                DapiSpeak("Jackpot is now " + TextBoxTotalJackpotAmount.Text + " tokens.", 5000)
                NumericUpDownAmountDonated.Value = 0
                TextBoxAvieName.Text = ""
                btnGetTokens.Select()

                ' Saving here keeps JackpotTotal equal to the total just announced.
                My.Settings.JackpotTotal = CInt(TextBoxTotalJackpotAmount.Text)
                My.Settings.Save()

            Case = 1

                DapiSpeak("Jackpot is now " + TextBoxTotalJackpotAmount.Text + " token.", 5000)
                NumericUpDownAmountDonated.Value = 0
                TextBoxAvieName.Text = ""
                btnGetTokens.Select()

                My.Settings.JackpotTotal = CInt(TextBoxTotalJackpotAmount.Text)
                My.Settings.Save()

            Case = -1

                DapiSpeak("Jackpot is now " + TextBoxTotalJackpotAmount.Text + " token.", 5000)
                NumericUpDownAmountDonated.Value = 0
                TextBoxAvieName.Text = ""
                btnGetTokens.Select()

                My.Settings.JackpotTotal = CInt(TextBoxTotalJackpotAmount.Text)
                My.Settings.Save()

            Case Is < 1

                DapiSpeak("Jackpot is now " + TextBoxTotalJackpotAmount.Text + " tokens.", 5000)
                NumericUpDownAmountDonated.Value = 0
                TextBoxAvieName.Text = ""
                btnGetTokens.Select()

                My.Settings.JackpotTotal = CInt(TextBoxTotalJackpotAmount.Text)
                My.Settings.Save()

        End Select

    End Sub

    Private Sub btnSayTotalJackpotAmount_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSayTotalJackpotAmount.MouseClick

        Dim SayTotalSelector As String = TextBoxTotalJackpotAmount.Text

        ' Uses the same singular and plural choice as the announcement in btnAddToJackpot. This
        ' handler only speaks and saves the total, leaving the amount and name untouched.
        Select Case SayTotalSelector

            Case Is > 1

                DapiSpeak("Total Jackpot Amount is " + TextBoxTotalJackpotAmount.Text + " tokens.", 5000)
                My.Settings.JackpotTotal = CInt(TextBoxTotalJackpotAmount.Text)
                My.Settings.Save()

            Case = 1

                DapiSpeak("Total Jackpot Amount is " + TextBoxTotalJackpotAmount.Text + " token.", 5000)
                My.Settings.JackpotTotal = CInt(TextBoxTotalJackpotAmount.Text)
                My.Settings.Save()

            Case = -1

                DapiSpeak("Total Jackpot Amount is " + TextBoxTotalJackpotAmount.Text + " token.", 5000)
                My.Settings.JackpotTotal = CInt(TextBoxTotalJackpotAmount.Text)
                My.Settings.Save()

            Case Is < 1

                DapiSpeak("Total Jackpot Amount is " + TextBoxTotalJackpotAmount.Text + " tokens.", 5000)
                My.Settings.JackpotTotal = CInt(TextBoxTotalJackpotAmount.Text)
                My.Settings.Save()

        End Select

    End Sub

    Private Sub btnExitJackpot_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnExitJackpot.MouseClick
        ' Closing raises FormClosing, which stores the window position.
        Me.Close()
    End Sub

End Class
