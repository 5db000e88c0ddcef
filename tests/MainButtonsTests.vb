''' <summary>
''' Checks the main window's buttons after Gather or Scored has set up players. Chat output is read
''' through Said and message boxes through Shown. DP calls persist across a restart once Recover is
''' used.
''' </summary>
Public Class MainButtonsTests
    Inherits Room

    <Fact>
    Public Sub ListScoresSpeaksEachPlayersTotal()
        Play(Sub()
                 Dim main As Form1 = Scored()
                 Click(main.btnListScores)
                 Assert.Equal({Host & ": Total Points... ", Host & ": Ann = 1", Host & ": Bob = 3", Host & ": Cat = 3", Host & ": ** End of List **"}, Said())
             End Sub)
    End Sub

    <Fact>
    Public Sub DPCallerPicksPlayersThatDPWinnersAndRecoverBringBack()
        Play(Sub()
                 Dim main As Form1 = Gather("Ann", "Bob")
                 ' Asking for DP winners before anyone has been called only warns.
                 Click(main.btnDPWinners)
                 Assert.Equal({"No players have been called!"}, Shown)
                 Assert.Empty(Said())
                 ' Each DP call speaks a heading and one player, so two calls give 4 lines. The
                 ' picks are random, so only membership is checked.
                 Click(main.btnDPCaller)
                 Click(main.btnDPCaller)
                 Dim calls As String() = Said()
                 Assert.Equal(4, calls.Length)
                 Assert.Equal(Host & ": The DP Winner is... ", calls(0))
                 Assert.Contains(calls(1), {Host & ": Ann", Host & ": Bob"})
                 Assert.Contains(calls(3), {Host & ": Ann", Host & ": Bob"})
                 ' The winners list repeats both called lines in call order.
                 Dim listed As String() = {Host & ": The DP Winners are... ", calls(1), calls(3), Host & ": ** End of List **"}
                 Click(main.btnDPWinners)
                 Assert.Equal(listed, Said())

                 ' Restart closes the program with Yes and opens a fresh main form. Recover then
                 ' reloads the save file, which brings the DP winners back.
                 main = Restart()
                 Click(main.RecoverToolStripMenuItem)
                 Said()
                 Click(main.btnDPWinners)
                 Assert.Equal(listed, Said())
             End Sub)
    End Sub

    <Fact>
    Public Sub NoPlayersGivesTheListWarning()
        Play(Sub()
                 Dim main As Form1 = Gather()
                 Click(main.btnListScores)
                 Click(main.btnDPCaller)
                 Assert.Equal({"No players in the list!", "No players in the list!"}, Shown)
                 Assert.Empty(Said())
             End Sub)
    End Sub

    <Fact>
    Public Sub HiddenColumnsOfThePlayerListKeepTheirWidth()
        Play(Sub()
                 Dim main As Form1 = Start()
                 ' Column 3 is hidden, so the width change to 50 is cancelled and its width stays
                 ' 0.
                 Dim resize As New ColumnWidthChangingEventArgs(3, 50)
                 Raise(main.ListView1, "OnColumnWidthChanging", resize)
                 Assert.True(resize.Cancel)
                 Assert.Equal(0, resize.NewWidth)
                 Assert.Equal(0, main.ListView1.Columns(3).Width)
             End Sub)
    End Sub
End Class
