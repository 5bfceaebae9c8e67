''' <summary>
''' Runs a picture puzzle: the selected image is cut into a Lati by Lati grid of tiles, which start
''' shuffled in a face-down pile, and each click on a board cell puts the pile's top tile there.
''' StartGame fills the shared Grid and Pile state, and PaintGame redraws both, using GetRect to cut
''' each tile from PSelected's image, which Set_Image replaces. The mouse handler changes Grid and
''' Pile, then checkwin tests whether every tile sits at its own index and, when the pile has run
''' out, lifts the first misplaced tile back onto it. Games are saved to and loaded from a text file
''' with one value per line, and wins are passed to MRScore.
''' </summary>
Public Class MRMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Cell state indexed as (column, row): -1 marks an empty cell and any other value is the tile
    ''' number placed there; the 16 by 16 bounds allow boards up to 15 by 15.
    ''' </summary>
    Dim Grid(15, 15) As Integer
    ''' <summary>
    ''' Wp and Hp are the drawn size of one cell in pixels, and Lati is the number of cells on each
    ''' side of the current board.
    ''' </summary>
    Dim Wp, Hp, Lati As Integer
    ''' <summary>
    ''' Tile numbers not yet on the board; the last item is the top, the only one shown face up and
    ''' the one the next click places.
    ''' </summary>
    Dim Pile As New ArrayList
    ''' <summary>
    ''' Card back drawn for every pile entry below the top.
    ''' </summary>
    Dim bmpBack As Bitmap = CType(My.Resources.Bk001.Clone, Bitmap)
    Dim Moves As Integer = 0
    ''' <summary>
    ''' Set by StartGame and cleared on a win or a failed load; clicks on the board and saving do
    ''' nothing while it is False.
    ''' </summary>
    Dim gameStart As Boolean = False

    Private Sub MRMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CBool(MRLicense.Lic_Check(True, Me.Text)) = False Then Application.Exit()
        MRScore.Get_Score()
        Call Get_files_images()
        ' The 480-pixel-wide layout gets the larger background; StretchImage lasts only until
        ' StartGame puts in its own square bitmap with Normal sizing.
        If Me.Width = 480 Then
            Me.p_Game.Image = CType(My.Resources.BackImgBig.Clone, Image)
        Else
            Me.p_Game.Image = CType(My.Resources.BackImg.Clone, Image)
        End If
        p_Game.Invalidate()
        p_Game.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub

    Private Sub MnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuExit.Click
        Me.Close()
    End Sub

    Public Sub PaintGame()

        ' Draws into p_Game's current bitmap at its pixel scale, and the Invalidate at the end
        ' makes the box show the result.
        Dim g As Graphics = Graphics.FromImage(p_Game.Image)
        g.Clear(Color.White)
        Dim i, j, ni As Integer
        For j = 0 To Lati - 1
            For ni = 0 To Lati - 1
                ' Board cells start at a 5-pixel margin and step by Wp and Hp; empty cells get a
                ' double outline instead of a tile.
                If Grid(ni, j) <> -1 Then
                    g.DrawImage(PSelected.Image, New Rectangle(5 + ni * Wp, 5 + j * Hp, Wp, Hp), GetRect(Grid(ni, j)), GraphicsUnit.Pixel)
                Else
                    g.DrawRectangle(Pens.Black, 5 + ni * Wp, 5 + j * Hp, Wp, Hp)
                    g.DrawRectangle(Pens.Black, 7 + ni * Wp, 7 + j * Hp, Wp - 4, Hp - 4)
                End If
            Next
        Next

        ' The pile is a column right of the board, with each card shifted down by dist so the
        ' stack fits within the board height: with Lati 3 and Hp 70, dist is 70*2/9 ≈ 15.6, so
        ' nine cards span 8*15.6+70 ≈ 194 pixels, under the 210-pixel board.
        Dim pOldY As Double = 5
        Dim dist As Double = (Hp * (Lati - 1)) / (Lati * Lati)

        For i = 0 To Pile.Count - 1
            If i = Pile.Count - 1 Then
                g.DrawImage(PSelected.Image, New Rectangle(10 + Wp * Lati, pOldY, Wp, Hp), GetRect(Pile.Item(i)), GraphicsUnit.Pixel)
                g.DrawRectangle(Pens.DarkRed, 10 + Wp * Lati, CSng(pOldY), Wp, Hp)
                g.DrawRectangle(Pens.Red, 11 + Wp * Lati, CSng(pOldY + 1), Wp - 2, Hp - 2)
                g.DrawRectangle(Pens.DarkRed, 12 + Wp * Lati, CSng(pOldY + 2), Wp - 4, Hp - 4)
            Else
                g.DrawImage(bmpBack, New Rectangle(10 + Wp * Lati, pOldY, Wp, Hp), New Rectangle(0, 0, bmpBack.Width, bmpBack.Height), GraphicsUnit.Pixel)
            End If
            pOldY = pOldY + dist
        Next
        Dim fnt As New Font("Tahoma", 8, FontStyle.Regular)
        g.DrawString("Moves:" & Moves, fnt, Brushes.Black, 5, Me.p_Game.Image.Height - 25)
        fnt.Dispose() : g.Dispose()
        p_Game.Invalidate()
    End Sub

    ''' <summary>
    ''' Maps a tile number to its source rectangle, reading numbers row by row: with Set_Image's
    ''' 180x240 picture and Lati 3, each piece is 60x80, and tile 5 gives column 2, row 1, so
    ''' Rectangle(120, 80, 60, 80). A tile's number is thus the row-major cell where it belongs,
    ''' which checkwin relies on.
    ''' </summary>
    Public Function GetRect(ByVal n1 As Integer) As Rectangle
        Dim iWidth As Integer = CInt(PSelected.Image.Width / Lati)
        Dim iHeight As Integer = CInt(PSelected.Image.Height / Lati)
        Dim x As Integer = n1 Mod Lati
        Dim y As Integer = n1 \ Lati

        Return New Rectangle(x * iWidth, y * iHeight, iWidth, iHeight)
    End Function

    Public Sub StartGame(ByVal latos As Integer)
        Dim i, ni, r1, r2, p3 As Integer
        ' The board bitmap is a square as large as the box's shorter side.
        Dim l As Integer = p_Game.Width
        If p_Game.Height < l Then l = p_Game.Height
        Dim b As New Bitmap(l, l)
        p_Game.Image = b
        Lati = latos
        p_Game.SizeMode = PictureBoxSizeMode.Normal
        ' Cells leave 30 pixels of the side for margins and keep a 3:4 width-to-height ratio,
        ' matching the 180x240 picture: for a 240-pixel side and Lati 3, Hp = CInt(210/3) = 70 and
        ' Wp = CInt(52.5) = 52.
        Hp = CInt((l - 30) / latos)
        Wp = CInt(0.75 * Hp)
        Pile.Clear()
        Dim iTile As Integer = 0
        ' Every cell starts empty and every tile from 0 to Lati²-1 starts in the pile, so board
        ' and pile together hold all Lati² tiles.
        For i = 0 To Lati - 1
            For ni = 0 To Lati - 1
                Grid(ni, i) = -1
                Pile.Add(iTile)
                iTile += 1
            Next
        Next
        Randomize()
        ' Shuffles with Pile.Count*20+1 swaps of two random pile positions; a swap of a position
        ' with itself changes nothing.
        For i = 0 To Pile.Count * 20
            r1 = CInt(Rnd() * (Pile.Count - 1))
            r2 = CInt(Rnd() * (Pile.Count - 1))
            p3 = Pile.Item(r1)
            Pile(r1) = Pile(r2)
            Pile(r2) = p3
        Next
        Moves = 0 : gameStart = True
        PaintGame()
    End Sub

    Private Sub Mnu3x3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu3x3.Click
        StartGame(3)
    End Sub

    Private Sub Mnu4x4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu4x4.Click
        StartGame(4)
    End Sub

    Private Sub Mnu5x5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu5x5.Click
        StartGame(5)
    End Sub

    Private Sub Mnu8x8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu8x8.Click
        StartGame(8)
    End Sub

    Private Sub Mnu10x10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu10x10.Click
        StartGame(10)
    End Sub

    Private Sub Mnu15x15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu15x15.Click
        StartGame(15)
    End Sub

    ''' <summary>
    ''' Lists the .jpg files in the images folder beside the executable, showing each name without
    ''' the folder and keeping the full path in Tag for the selection handler; any failure, such as
    ''' a missing folder, ends in one error box.
    ''' </summary>
    Public Sub Get_files_images()
        Try
            Dim files_image() As String
            Dim sDirectory1 As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            sDirectory1 = sDirectory1 & IO.Path.DirectorySeparatorChar & "images" & IO.Path.DirectorySeparatorChar
            LstImages.Items.Clear()
            files_image = System.IO.Directory.GetFiles(sDirectory1)
            For Each S As String In files_image
                ' Matches ".jpg" anywhere in the lower-cased path, so upper-case extensions are
                ' listed too.
                If InStr(S.ToLower, ".jpg") <> 0 Then
                    Dim x As New ListViewItem(S.Remove(0, sDirectory1.Length))
                    x.Tag = S
                    LstImages.Items.Add(x)
                End If
            Next
        Catch ex As Exception
            MsgBox("Error reading images!!!", MsgBoxStyle.Critical, "CALVINEX Pile Puzzle")
        End Try
    End Sub
    Private Sub LstImages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstImages.SelectedIndexChanged
        ' Acts only while an item is selected, since the event also fires when the selection is
        ' cleared.
        If LstImages.SelectedIndices.Count > 0 Then
            Call Set_Image(CType(LstImages.Items(LstImages.SelectedIndices.Item(0)).Tag, String))
        End If
    End Sub

    ''' <summary>
    ''' Stretches any readable picture onto a white 180x240 bitmap, so GetRect always cuts from the
    ''' same size; PSelected gets a clone so the working bitmaps can be disposed. The path goes into
    ''' ImageGame, which saving writes out, and a running game repaints with the new picture.
    ''' </summary>
    Public Sub Set_Image(ByVal file1 As String)
        Dim tmpB As Bitmap = Nothing
        Try
            Dim original As New Bitmap(180, 240)
            tmpB = New Bitmap(file1)
            Dim g1 As Graphics = Graphics.FromImage(original)
            g1.Clear(Color.White)
            g1.DrawImage(tmpB, New Rectangle(0, 0, 180, 240), New Rectangle(0, 0, tmpB.Width, tmpB.Height), GraphicsUnit.Pixel)
            Me.PSelected.Image = CType(original.Clone, Image)
            g1.Dispose() : tmpB.Dispose() : original.Dispose()
            Me.ImageGame.Text = file1
            If gameStart = True Then PaintGame()
        Catch ex As Exception
            If tmpB IsNot Nothing Then tmpB.Dispose()
            MsgBox("Problems load image!!!", MsgBoxStyle.Critical, "CALVINEX Pile Puzzle")
        End Try
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim open1 As New OpenFileDialog
        open1.Filter = "*.jpg|*.jpg"
        If open1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Set_Image(open1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' True when (xm, ym) lies inside, counting the left and top edges but not the right and
    ''' bottom; And binds tighter than AndAlso, so the x and y tests pair up.
    ''' </summary>
    Public Function CheckRectangle(ByVal x1 As Integer, ByVal y1 As Integer, ByVal w1 As Integer, ByVal h1 As Integer, ByVal xm As Integer, ByVal ym As Integer) As Boolean
        If xm >= x1 And xm < x1 + w1 _
        AndAlso ym >= y1 And ym < y1 + h1 Then Return True
        Return False
    End Function
    Private Sub p_Game_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_Game.MouseDown
        If gameStart = False Then Exit Sub
        Dim x, y As Integer
        For y = 0 To Lati - 1
            For x = 0 To Lati - 1
                ' Uses PaintGame's margin and cell size, so a click maps to the cell drawn under
                ' it; a click outside every cell changes nothing but still runs checkwin.
                If CheckRectangle(5 + x * Wp, 5 + y * Hp, Wp, Hp, e.X, e.Y) = True Then
                    If Grid(x, y) = -1 Then
                        Grid(x, y) = Pile.Item(Pile.Count - 1)
                        Pile.RemoveAt(Pile.Count - 1) : Moves += 1
                        PaintGame()
                    ElseIf Pile.Count <> 0 Then
                        Dim i As Integer
                        Dim iA As Integer = Grid(x, y)
                        Grid(x, y) = Pile.Item(Pile.Count - 1)
                        Pile.RemoveAt(Pile.Count - 1)
                        Pile.Add(0)
                        For i = Pile.Count - 1 To 1 Step -1
                            Pile.Item(i) = Pile.Item(i - 1)
                        Next
                        Pile.Item(0) = iA
                        Moves += 1
                        PaintGame()
                    End If
                End If
            Next
        Next
        checkwin()
    End Sub
    ''' <summary>
    ''' Scans the board row by row, expecting tile i in the i-th cell; iA stays -2 until the first
    ''' cell that differs, an empty one included. With no difference the game is won and scored; if
    ''' the pile is empty while the board is still wrong, the first wrong tile goes back onto the
    ''' pile so a tile is always available to place.
    ''' </summary>
    Public Sub checkwin()
        Dim i As Integer = 0
        Dim iA As Integer = -2
        Dim iX As Integer
        Dim iY As Integer
        Dim x, y As Integer
        For y = 0 To Lati - 1
            For x = 0 To Lati - 1
                If Grid(x, y) <> i Then
                    iA = Grid(x, y)
                    iX = x
                    iY = y
                    Exit For
                Else
                    i += 1
                End If
            Next
            ' Exit For left only the inner loop, so this check stops the row loop too.
            If iA <> -2 Then Exit For
        Next
        If iA = -2 Then
            MRScore.Add_score(Lati, Moves)
            MRScore.Save_Score()
            MsgBox("You Win!!!")
            gameStart = False
        ElseIf Pile.Count = 0 Then
            Grid(iX, iY) = -1
            Pile.Add(iA) : PaintGame()
        End If
    End Sub
    Private Sub MnuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuLoad.Click
        Dim op As New OpenFileDialog
        op.Filter = "*.MRPP|*.MRPP"
        If op.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call MRPP_loadFILE(op.FileName)
            PaintGame()
        End If
    End Sub

    Private Sub MnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSave.Click
        If gameStart = False Then Exit Sub
        Dim sv As New SaveFileDialog
        sv.Filter = "*.MRPP|*.MRPP"
        If sv.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call MRPP_SAVEFILE(sv.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Reads the layout written by MRPP_SAVEFILE. StartGame runs first to set the board size, a
    ''' fresh bitmap and gameStart, but it also resets Moves, Grid and Pile, so those are read
    ''' afterwards; Pile.Clear drops the shuffled tiles before the rest of the file refills the pile
    ''' from the bottom.
    ''' </summary>
    Public Sub MRPP_loadFILE(ByVal file1 As String)
        If IO.File.Exists(file1) = False Then MsgBox("Problem reading the file!!!") : Exit Sub
        Dim sReader As New IO.StreamReader(file1)
        Dim i, j As Integer
        Try
            Me.ImageGame.Text = sReader.ReadLine()
            Call Set_Image(ImageGame.Text)
            Lati = CInt(sReader.ReadLine)
            StartGame(Lati)
            Moves = CInt(sReader.ReadLine)
            For i = 0 To Lati - 1
                For j = 0 To Lati - 1
                    Grid(j, i) = CInt(sReader.ReadLine)
                Next
            Next
            Pile.Clear()
            While sReader.EndOfStream = False
                Pile.Add(sReader.ReadLine)
            End While
        Catch ex As Exception
            ' A line that can't be read ends the load, and the half-read game takes no clicks.
            MsgBox("Problem reading the file!!!")
            gameStart = False
        Finally
            sReader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes image path, side count and moves, then Lati² cells row by row, then the pile bottom
    ''' to top, so loading restores the same top tile.
    ''' </summary>
    Public Sub MRPP_SAVEFILE(ByVal file1 As String)
        If IO.File.Exists(file1) = True Then IO.File.Delete(file1)
        Dim sWriter As New IO.StreamWriter(file1)
        sWriter.WriteLine(ImageGame.Text)
        sWriter.WriteLine(Lati) : sWriter.WriteLine(Moves)
        Dim n As Integer = Lati - 1
        Dim i, j As Integer
        For i = 0 To n
            For j = 0 To n
                sWriter.WriteLine(Grid(j, i))
            Next
        Next
        For i = 0 To Pile.Count - 1
            sWriter.WriteLine(Pile.Item(i))
        Next
        sWriter.Close()
    End Sub
    Private Sub MnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuLicense.Click
        ' A result of -1 shows the activated message; otherwise the license form opens and the
        ' check runs again after it closes.
        If MRLicense.Check_shareware = -1 Then
            MsgBox("Software activated!!", MsgBoxStyle.Information, Me.Text)
        Else
            Dim frm As New MRLicense_Frm
            frm.ShowDialog()
            MRLicense.Lic_Check(True, Me.Text)
        End If
    End Sub
    Private Sub MnuScore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuScore.Click
        Dim f As New MR_Pile_Puzzle.MRScore_Frm
        f.ShowDialog()
    End Sub
End Class
