''' <summary>
''' Checks the best-score table; each test starts with the score file deleted and the table emptied.
''' </summary>
Public Class ScoreTests

    Sub New()
        IO.File.Delete(MRScore.ScoreFile)
        MRScore.Get_Score()
    End Sub

    <Fact>
    Sub TheFewestMovesAreKeptForEachSizeAndSurviveSaveAndLoad()
        MRScore.Add_score(3, 20)
        ' 25 is worse than the best of 20, so it is dropped; 15 later replaces 20.
        MRScore.Add_score(3, 25)
        Assert.Equal(20, MRScore.Best(3))
        MRScore.Add_score(3, 15)
        MRScore.Add_score(5, 40)
        MRScore.Save_Score()
        ' Clearing the array in memory shows that the values come back from the file.
        Array.Clear(MRScore.Best, 0, MRScore.Best.Length)
        MRScore.Get_Score()
        Assert.Equal(15, MRScore.Best(3))
        Assert.Equal(40, MRScore.Best(5))

        IO.File.Delete(MRScore.ScoreFile)
        MRScore.Get_Score()
        Assert.All(MRScore.Best, Sub(b) Assert.Equal(0, b))
    End Sub

    <Fact>
    Sub TheScoreFormListsEachSizeWithAWinSmallestFirst()
        MRScore.Add_score(8, 70)
        MRScore.Add_score(3, 12)
        Using frm As New MRScore_Frm
            frm.Show()
            Dim rows = frm.LstScore.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text)
            ' The rows come out by board size, 3 before 8, even though 8 was added first.
            Assert.Equal({"3x3 12", "8x8 70"}, rows)
        End Using
    End Sub
End Class
