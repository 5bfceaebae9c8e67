''' <summary>
''' Drives an MRMain form through its menus, a simulated mouse click and reflection on its private
''' fields to check new games, placing and swapping tiles, winning, picture loading and saved games.
''' xUnit builds a fresh instance, and so a fresh form, for each test. Before each test the score
''' and licence files are deleted and the score table is reloaded empty, so no result carries over
''' into the next test. Dispose releases the form.
''' </summary>
Public Class GameTests
    Implements IDisposable

    ReadOnly f As New MRMain
    ReadOnly images As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(MRMain).Assembly.Location), "images")

    Sub New()
        IO.File.Delete(MRScore.ScoreFile)
        IO.File.Delete(MRLicense.LicenseFile)
        MRScore.Get_Score()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    ''' <summary>Fills the 3x3 board in order but for the last cell, whose tile is alone on the pile.</summary>
    Sub AlmostWon()
        Dim grid(,) As Integer = Field(f, "Grid"), pile As ArrayList = Field(f, "Pile")
        For i As Integer = 0 To 8
            ' Cell i goes to column i Mod 3, row i \ 3, so tile 5 lands at (2, 1) and the board
            ' reads 0 to 8 row by row.
            grid(i Mod 3, i \ 3) = i
        Next
        grid(2, 2) = -1
        pile.Clear() : pile.Add(8)
    End Sub

    <Fact>
    Sub NewGameEmptiesTheBoardAndShufflesEveryTileIntoThePile()
        f.Mnu3x3.PerformClick()
        ' A tile is placed on a 3x3 board first, so the 4x4 menu has to clear a board that is not
        ' empty.
        ClickCell(f, 0, 0)
        f.Mnu4x4.PerformClick()
        Dim grid(,) As Integer = Field(f, "Grid"), pile As ArrayList = Field(f, "Pile")
        For i As Integer = 0 To 15
            Assert.Equal(-1, grid(i Mod 4, i \ 4))
        Next
        ' Sorted, the pile holds each of 0 to 15 exactly once; unsorted it must differ from 0 to
        ' 15, so it has been shuffled.
        Assert.Equal(Enumerable.Range(0, 16), pile.Cast(Of Integer).OrderBy(Function(n) n))
        Assert.NotEqual(Enumerable.Range(0, 16), pile.Cast(Of Integer))
        Assert.Equal(0, Field(f, "Moves"))
    End Sub

    <Fact>
    Sub ClicksPlaceOrSwapTheTopTileAndAWrongFullBoardGivesATileBack()
        f.Mnu3x3.PerformClick()
        Dim grid(,) As Integer = Field(f, "Grid"), pile As ArrayList = Field(f, "Pile")
        ' The last element of the pile is the tile a click takes, so with nine tiles index 8 is
        ' the top and index 7 is the next one.
        Dim top As Integer = pile(8), second As Integer = pile(7)
        ClickCell(f, 1, 1)
        Assert.Equal(top, grid(1, 1))
        Assert.Equal(8, pile.Count)
        ' A click on a filled cell swaps: the next tile is placed and the old one goes to index 0,
        ' the bottom of the pile, so the count stays at 8.
        ClickCell(f, 1, 1)
        Assert.Equal(second, grid(1, 1))
        Assert.Equal(top, pile(0))
        Assert.Equal(8, pile.Count)
        Assert.Equal(2, Field(f, "Moves"))

        AlmostWon()
        ' Swapping tiles 0 and 1 spoils the order, so filling (2, 2) makes a wrong full board,
        ' which empties (0, 0) and sends its tile back to the pile.
        grid(0, 0) = 1 : grid(1, 0) = 0
        ClickCell(f, 2, 2)
        Assert.Equal(-1, grid(0, 0))
        Assert.Equal({1}, pile.Cast(Of Integer))
    End Sub

    <Fact>
    Sub AnOrderedBoardRecordsTheWinAndEndsTheGame()
        f.Mnu3x3.PerformClick()
        AlmostWon()
        ' Completing the order opens exactly one dialog, and reloading the score file shows the
        ' one-move win recorded for 3x3.
        Assert.Single(Closing(Sub() ClickCell(f, 2, 2)))
        MRScore.Get_Score()
        Assert.Equal(1, MRScore.Best(3))
        ' After the win, clicks raise no dialog and the move count stays at 1.
        Assert.Empty(Closing(Sub() ClickCell(f, 0, 0)))
        Assert.Equal(1, Field(f, "Moves"))
    End Sub

    <Fact>
    Sub PicturesAreListedFromTheImagesFolderScaledAndABrokenOneIsRefused()
        ' Broken.JPG is text under an upper-case picture extension and notes.txt is not a picture;
        ' the list takes the first and leaves out the second.
        Dim broken As String = IO.Path.Combine(images, "Broken.JPG"), notes As String = IO.Path.Combine(images, "notes.txt")
        IO.File.WriteAllText(broken, "not a picture")
        IO.File.WriteAllText(notes, "")
        Try
            ' Showing the form runs MRMain_Load, whose licence check greets the trial with a message.
            Assert.Single(Closing(Sub() f.Show()))
            Assert.Equal({"Broken.JPG", "Image001.jpg"}, f.LstImages.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(s) s))
            Dim picture As String = IO.Path.Combine(images, "Image001.jpg")
            f.Set_Image(picture)
            ' Set_Image scales the picture to 180x240 and keeps its path in ImageGame.
            Assert.Equal(New Size(180, 240), f.PSelected.Image.Size)
            Assert.Equal(picture, f.ImageGame.Text)
            Dim shown As Image = f.PSelected.Image
            ' The broken file is refused with one dialog, and the earlier picture and path stay in
            ' place.
            Assert.Single(Closing(Sub() f.Set_Image(broken)))
            Assert.Same(shown, f.PSelected.Image)
            Assert.Equal(picture, f.ImageGame.Text)
        Finally
            ' Deleted even when an assert fails, because the images folder is shared by the other
            ' tests.
            IO.File.Delete(broken)
            IO.File.Delete(notes)
        End Try
    End Sub

    <Fact>
    Sub ASavedGameLoadsBackAndAMissingOrBrokenFileIsRefused()
        Assert.Empty(Closing(Sub() f.Set_Image(IO.Path.Combine(images, "Image001.jpg"))))
        f.Mnu4x4.PerformClick()
        ClickCell(f, 2, 1)
        Dim file As String = IO.Path.GetTempFileName()
        f.MRPP_SAVEFILE(file)
        Using g As New MRMain
            ' A second form loads the save without any dialog and must match on size, moves and
            ' board; its pile entries are converted to Integer before comparison.
            Assert.Empty(Closing(Sub() g.MRPP_loadFILE(file)))
            Assert.Equal(f.ImageGame.Text, g.ImageGame.Text)
            For Each name As String In {"Lati", "Moves", "Grid"}
                Assert.Equal(Field(f, name), Field(g, name))
            Next
            Dim pile As ArrayList = Field(g, "Pile")
            Assert.Equal(CType(Field(f, "Pile"), ArrayList).Cast(Of Integer), pile.Cast(Of Object).Select(Function(o) CInt(o)))
        End Using
        ' A third line that is not a valid board is refused with one dialog, and the form then
        ' counts no moves.
        IO.File.WriteAllLines(file, {f.ImageGame.Text, "4", "x"})
        Using h As New MRMain
            Assert.Single(Closing(Sub() h.MRPP_loadFILE(file)))
            ClickCell(h, 0, 0)
            Assert.Equal(0, Field(h, "Moves"))
        End Using
        IO.File.Delete(file)
        Using h As New MRMain
            ' A missing file is refused too, and the board size stays at 0.
            Assert.Single(Closing(Sub() h.MRPP_loadFILE(file)))
            Assert.Equal(0, Field(h, "Lati"))
        End Using
    End Sub
End Class
