''' <summary>
''' The score table: Best(lati) is the fewest moves that won a Lati x Lati board, or 0 while that
''' size has no win. It is kept in MRScore.txt in the program's folder, one "lati;moves" line for
''' each size that has a score.
''' </summary>
Module MRScore

    Public Best(15) As Integer

    Function ScoreFile() As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "MRScore.txt")
    End Function

    Public Sub Add_score(ByVal lati As Integer, ByVal moves As Integer)
        If Best(lati) = 0 Or moves < Best(lati) Then Best(lati) = moves
    End Sub

    Public Sub Get_Score()
        Array.Clear(Best, 0, Best.Length)
        If IO.File.Exists(ScoreFile) = False Then Exit Sub
        For Each sLine As String In IO.File.ReadAllLines(ScoreFile)
            Dim p() As String = sLine.Split(";"c)
            Best(CInt(p(0))) = CInt(p(1))
        Next
    End Sub

    Public Sub Save_Score()
        Dim sWriter As New IO.StreamWriter(ScoreFile)
        For i As Integer = 3 To 15
            If Best(i) <> 0 Then sWriter.WriteLine(i & ";" & Best(i))
        Next
        sWriter.Close()
    End Sub
End Module
