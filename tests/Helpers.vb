' The forms share one X display and the program's folder, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers

    ''' <summary>Runs action while a timer closes each dialog that it opens; returns their titles.</summary>
    Function Closing(ByVal action As Action) As List(Of String)
        Dim closed As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                   If f.Modal AndAlso f.Visible Then closed.Add(f.Text) : f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return closed
    End Function

    Function Field(ByVal f As MRMain, ByVal name As String) As Object
        Return GetType(MRMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>A left click in the middle of board cell (x, y), through p_Game's MouseDown event.</summary>
    Sub ClickCell(ByVal f As MRMain, ByVal x As Integer, ByVal y As Integer)
        Dim wp As Integer = Field(f, "Wp"), hp As Integer = Field(f, "Hp")
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 5 + x * wp + wp \ 2, 5 + y * hp + hp \ 2, 0)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.p_Game, {e})
    End Sub
End Module
