<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MRScore_Frm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LstScore As System.Windows.Forms.ListView
    Friend WithEvents ColBoard As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColMoves As System.Windows.Forms.ColumnHeader

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LstScore = New System.Windows.Forms.ListView
        Me.ColBoard = New System.Windows.Forms.ColumnHeader
        Me.ColMoves = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'LstScore
        '
        Me.LstScore.Columns.Add(Me.ColBoard)
        Me.LstScore.Columns.Add(Me.ColMoves)
        Me.LstScore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstScore.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LstScore.Location = New System.Drawing.Point(0, 0)
        Me.LstScore.Name = "LstScore"
        Me.LstScore.Size = New System.Drawing.Size(240, 268)
        Me.LstScore.TabIndex = 0
        Me.LstScore.View = System.Windows.Forms.View.Details
        '
        'ColBoard
        '
        Me.ColBoard.Text = "Board"
        Me.ColBoard.Width = 110
        '
        'ColMoves
        '
        Me.ColMoves.Text = "Moves"
        Me.ColMoves.Width = 110
        '
        'MRScore_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.LstScore)
        Me.Name = "MRScore_Frm"
        Me.Text = "Score"
        Me.ResumeLayout(False)

    End Sub

End Class
