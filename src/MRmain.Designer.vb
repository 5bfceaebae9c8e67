<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MRMain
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

    Private MRMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MnuGame As System.Windows.Forms.MenuItem
    Friend WithEvents MnuNewGame As System.Windows.Forms.MenuItem
    Friend WithEvents Mnu3x3 As System.Windows.Forms.MenuItem
    Friend WithEvents Mnu4x4 As System.Windows.Forms.MenuItem
    Friend WithEvents Mnu5x5 As System.Windows.Forms.MenuItem
    Friend WithEvents Mnu8x8 As System.Windows.Forms.MenuItem
    Friend WithEvents Mnu10x10 As System.Windows.Forms.MenuItem
    Friend WithEvents Mnu15x15 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuScore As System.Windows.Forms.MenuItem
    Friend WithEvents MnuLicense As System.Windows.Forms.MenuItem
    Friend WithEvents p_Game As System.Windows.Forms.PictureBox
    Friend WithEvents MnuSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PSelected As System.Windows.Forms.PictureBox
    Friend WithEvents ImageGame As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LstImages As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuLoad As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MRMain))
        Me.MRMenu = New System.Windows.Forms.MainMenu
        Me.MnuGame = New System.Windows.Forms.MenuItem
        Me.MnuNewGame = New System.Windows.Forms.MenuItem
        Me.Mnu3x3 = New System.Windows.Forms.MenuItem
        Me.Mnu4x4 = New System.Windows.Forms.MenuItem
        Me.Mnu5x5 = New System.Windows.Forms.MenuItem
        Me.Mnu8x8 = New System.Windows.Forms.MenuItem
        Me.Mnu10x10 = New System.Windows.Forms.MenuItem
        Me.Mnu15x15 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MnuLoad = New System.Windows.Forms.MenuItem
        Me.MnuSave = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MnuScore = New System.Windows.Forms.MenuItem
        Me.MnuSep1 = New System.Windows.Forms.MenuItem
        Me.MnuExit = New System.Windows.Forms.MenuItem
        Me.MnuLicense = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.p_Game = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ImageGame = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PSelected = New System.Windows.Forms.PictureBox
        Me.LstImages = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MRMenu
        '
        Me.MRMenu.MenuItems.Add(Me.MnuGame)
        Me.MRMenu.MenuItems.Add(Me.MnuLicense)
        '
        'MnuGame
        '
        Me.MnuGame.MenuItems.Add(Me.MnuNewGame)
        Me.MnuGame.MenuItems.Add(Me.MenuItem3)
        Me.MnuGame.MenuItems.Add(Me.MnuLoad)
        Me.MnuGame.MenuItems.Add(Me.MnuSave)
        Me.MnuGame.MenuItems.Add(Me.MenuItem4)
        Me.MnuGame.MenuItems.Add(Me.MnuScore)
        Me.MnuGame.MenuItems.Add(Me.MnuSep1)
        Me.MnuGame.MenuItems.Add(Me.MnuExit)
        Me.MnuGame.Text = "&Game"
        '
        'MnuNewGame
        '
        Me.MnuNewGame.MenuItems.Add(Me.Mnu3x3)
        Me.MnuNewGame.MenuItems.Add(Me.Mnu4x4)
        Me.MnuNewGame.MenuItems.Add(Me.Mnu5x5)
        Me.MnuNewGame.MenuItems.Add(Me.Mnu8x8)
        Me.MnuNewGame.MenuItems.Add(Me.Mnu10x10)
        Me.MnuNewGame.MenuItems.Add(Me.Mnu15x15)
        Me.MnuNewGame.Text = "&New Game"
        '
        'Mnu3x3
        '
        Me.Mnu3x3.Text = "3x3"
        '
        'Mnu4x4
        '
        Me.Mnu4x4.Text = "4x4"
        '
        'Mnu5x5
        '
        Me.Mnu5x5.Text = "5x5"
        '
        'Mnu8x8
        '
        Me.Mnu8x8.Text = "8x8"
        '
        'Mnu10x10
        '
        Me.Mnu10x10.Text = "10x10"
        '
        'Mnu15x15
        '
        Me.Mnu15x15.Text = "15x15"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'MnuLoad
        '
        Me.MnuLoad.Text = "&Load Game"
        '
        'MnuSave
        '
        Me.MnuSave.Text = "&Save Game"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'MnuScore
        '
        Me.MnuScore.Text = "&Score"
        '
        'MnuSep1
        '
        Me.MnuSep1.Text = "-"
        '
        'MnuExit
        '
        Me.MnuExit.Text = "&Exit"
        '
        'MnuLicense
        '
        Me.MnuLicense.Text = "&License"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.p_Game)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 245)
        Me.TabPage1.Text = "Game"
        '
        'p_Game
        '
        Me.p_Game.Dock = System.Windows.Forms.DockStyle.Fill
        Me.p_Game.Location = New System.Drawing.Point(0, 0)
        Me.p_Game.Name = "p_Game"
        Me.p_Game.Size = New System.Drawing.Size(240, 245)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnBrowse)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.ImageGame)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.PSelected)
        Me.TabPage2.Controls.Add(Me.LstImages)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(240, 245)
        Me.TabPage2.Text = "Options"
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Location = New System.Drawing.Point(129, 221)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(104, 20)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "Browse"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(3, 221)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Text = "Select your Pictures:"
        '
        'ImageGame
        '
        Me.ImageGame.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ImageGame.Location = New System.Drawing.Point(4, 17)
        Me.ImageGame.Name = "ImageGame"
        Me.ImageGame.Size = New System.Drawing.Size(226, 24)
        Me.ImageGame.Text = "Image001.jpg"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(3, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.Text = "Selected Image:"
        '
        'PSelected
        '
        Me.PSelected.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PSelected.Image = CType(resources.GetObject("PSelected.Image"), System.Drawing.Image)
        Me.PSelected.Location = New System.Drawing.Point(129, 52)
        Me.PSelected.Name = "PSelected"
        Me.PSelected.Size = New System.Drawing.Size(104, 130)
        Me.PSelected.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LstImages
        '
        Me.LstImages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LstImages.Columns.Add(Me.ColumnHeader1)
        Me.LstImages.Location = New System.Drawing.Point(3, 43)
        Me.LstImages.Name = "LstImages"
        Me.LstImages.Size = New System.Drawing.Size(113, 175)
        Me.LstImages.TabIndex = 0
        Me.LstImages.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Image"
        Me.ColumnHeader1.Width = 99
        '
        'MRMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MRMenu
        Me.Name = "MRMain"
        Me.Text = "CALVINEX Pile Puzzle"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
