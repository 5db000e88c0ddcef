Imports System.IO

''' <summary>
''' Checks the spoken top, 3-of-a-kind and monthly lists after one scored round.
''' </summary>
Public Class ListsTests
    Inherits Room

    <Fact>
    Public Sub TopWinnersGoByPointsAndTiesGoToTheTiebreaker()
        Play(Sub()
                 Dim main As Form1 = Scored()
                 ' Bob and Cat both have 3 points, so each is marked "tie", and Ann follows with
                 ' 1.
                 Dim top As String() = {Host & ": The Top 3 Winners are... ", Host & ": Bob = 3  tie", Host & ": Cat = 3  tie", Host & ": Ann = 1"}
                 Click(main.ListTopWinnersToolStripMenuItem)
                 Assert.Equal(top.Concat({Host & ": * End of List *"}), Said())
                 ' The tied players are copied into the tiebreaker form, whose first column header
                 ' shows their count.
                 Assert.Equal({"Bob", "Cat"}, My.MyProject.Forms.Form6.ListViewTiebreaker.Items.Cast(Of ListViewItem).Select(Function(row) row.Text))
                 Assert.Equal("Players 2", My.MyProject.Forms.Form6.ListViewTiebreaker.Columns(0).Text)

                 ' Before any DP caller is used, this item speaks the top list with a double-star
                 ' end and then shows a message box.
                 Click(main.ListTopAndDPWinnersToolStripMenuItem)
                 Assert.Equal(top.Concat({Host & ": ** End of List **"}), Said())
                 Assert.Equal("No players have been called!", Shown.Last())
                 ' After one DP call, the same item adds the DP winners section with the called
                 ' player's line.
                 Click(main.btnDPCaller)
                 Dim called As String = Said().Last()
                 Click(main.ListTopAndDPWinnersToolStripMenuItem)
                 Assert.Equal(top.Concat({Host & ": ** End of List **", Host & ": The DP Winners are... ", called, Host & ": ** End of List **"}), Said())
             End Sub)
    End Sub

    <Fact>
    Public Sub ThreeOfAKindListsAndMonthlyScores()
        Play(Sub()
                 Dim main As Form1 = Scored()
                 Click(main.btnList3OfaKind)
                 Assert.Equal({Host & ": 3-of-a-Kind for Round 1... ", Host & ": Ann - King of Spades, King of Hearts, King of Diamonds",
                               Host & ": End of List"}, Said())
                 Click(main.ListTotal3OfAKindToolStripMenuItem)
                 Assert.Equal({Host & ": Total 3-of-a-Kind... ", Host & ": Ann = 1", Host & ": Bob = 0", Host & ": Cat = 0", Host & ": End of List"}, Said())

                 ' Last month's file, with a blank line; 6Dee's name starts with another player's score.
                 File.WriteAllLines("Monthly.txt", {"6Dee|1|", "", "Eve|4|"})
                 ' Each Yes confirms one add. After two adds Ann has 1+1=2, and Bob and Cat each
                 ' have 3+3=6. The blank line is dropped, and 6Dee keeps its own 1 point even
                 ' though its name starts with a digit.
                 Reply(DialogResult.Yes)
                 Click(main.AddMonthlyScoresToolStripMenuItem)
                 Reply(DialogResult.Yes)
                 Click(main.AddMonthlyScoresToolStripMenuItem)
                 Assert.Equal({Host & ": Current scores have been added to the Monthly scores.",
                               Host & ": Current scores have been added to the Monthly scores."}, Said())
                 Assert.Equal({"6Dee|1|", "Eve|4|", "Ann|2|", "Bob|6|", "Cat|6|"}, File.ReadAllLines("Monthly.txt"))
                 Click(main.ListMonthlyScoresToolStripMenuItem)
                 ' Monthly scores are spoken highest first with ties marked, followed by the count
                 ' of 5 players.
                 Assert.Equal({Host & ": Monthly scores are... ", Host & ": Bob = 6  tie", Host & ": Cat = 6  tie", Host & ": Eve = 4", Host & ": Ann = 2",
                               Host & ": 6Dee = 1", Host & ": ** End of List **", Host & ": Number of Monthly Players is 5"}, Said())

                 ' Deleting removes Monthly.txt, after which listing shows only the missing-file
                 ' message box.
                 Reply(DialogResult.Yes)
                 Click(main.DeleteMonthlyScoresToolStripMenuItem)
                 Assert.Equal({Host & ": Monthly scores have been deleted."}, Said())
                 Assert.False(File.Exists("Monthly.txt"))
                 Click(main.ListMonthlyScoresToolStripMenuItem)
                 Assert.Equal("Monthly file does not exist or scores have been deleted.", Shown.Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub ScoreListsWarnWhenNoPlayerIsListed()
        Play(Sub()
                 Dim main As Form1 = Gather()
                 ' With no players signed up, each of the four lists shows the warning and nothing
                 ' is spoken.
                 Click(main.ListTopWinnersToolStripMenuItem)
                 Click(main.ListTopAndDPWinnersToolStripMenuItem)
                 Click(main.ListTokensToolStripMenuItem)
                 Click(main.ListRoundPointsToolStripMenuItem)
                 Assert.Equal(Enumerable.Repeat("No players in the list!", 4), Shown)
                 Assert.Empty(Said())
             End Sub)
    End Sub
End Class
