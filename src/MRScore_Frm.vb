Public Class MRScore_Frm

    ' One row for each board size that has a win, smallest first.
    Private Sub MRScore_Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LstScore.Items.Clear()
        For i As Integer = 3 To 15
            If MRScore.Best(i) <> 0 Then
                Dim x As New ListViewItem(i & "x" & i)
                x.SubItems.Add(CStr(MRScore.Best(i)))
                LstScore.Items.Add(x)
            End If
        Next
    End Sub
End Class
