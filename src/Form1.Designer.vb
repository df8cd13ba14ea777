Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu

    ''' <summary>
    ''' Creates the controls, timers and menus. Panel1 is never shown and is not created; Panel4 is
    ''' made anew by ShowPanel4 each time it opens.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuShowInfo = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.mnuKeyDelay = New System.Windows.Forms.MenuItem
        Me.mnuFullScreen = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuCut = New System.Windows.Forms.MenuItem
        Me.mnuCopy = New System.Windows.Forms.MenuItem
        Me.mnuPaste = New System.Windows.Forms.MenuItem
        Me.cmuShowInfo = New System.Windows.Forms.MenuItem
        Me.cmuShowGrid = New System.Windows.Forms.MenuItem
        Me.cmuTips = New System.Windows.Forms.MenuItem
        Me.cmuSound = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.cmuColorBlack = New System.Windows.Forms.MenuItem
        Me.cmuColorWhite = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.cmuImages = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.cmuExit = New System.Windows.Forms.MenuItem
        Me.Timer2 = New System.Windows.Forms.Timer
        Me.Timer3 = New System.Windows.Forms.Timer
        Me.picScreen = New System.Windows.Forms.PictureBox
        Me.picNew = New System.Windows.Forms.PictureBox
        Me.picPlay = New System.Windows.Forms.PictureBox
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.picExit = New System.Windows.Forms.PictureBox
        Me.pic_nPressed = New System.Windows.Forms.PictureBox
        Me.pic_pPressed = New System.Windows.Forms.PictureBox
        Me.pic_hPressed = New System.Windows.Forms.PictureBox
        Me.pic_sPressed = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label_p2 = New System.Windows.Forms.Label
        Me.Label_PN1 = New System.Windows.Forms.Label
        Me.Label_PN2 = New System.Windows.Forms.Label
        Me.Label_PN3 = New System.Windows.Forms.Label
        Me.Label_PN4 = New System.Windows.Forms.Label
        Me.txtPN1 = New System.Windows.Forms.TextBox
        Me.txtPN2 = New System.Windows.Forms.TextBox
        Me.txtPN3 = New System.Windows.Forms.TextBox
        Me.txtPN4 = New System.Windows.Forms.TextBox
        Me.btnOK_p2 = New System.Windows.Forms.Button
        Me.btnCancel_p2 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtHighScore = New System.Windows.Forms.TextBox
        Me.btnOK_p3 = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label1_p5 = New System.Windows.Forms.Label
        Me.Label2_p5 = New System.Windows.Forms.Label
        Me.txtKeyDelay = New System.Windows.Forms.TextBox
        Me.btnOK_p5 = New System.Windows.Forms.Button
        Me.btnCancel_p5 = New System.Windows.Forms.Button
        Me.lblClock = New System.Windows.Forms.Label
        Me.lblCounter = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblHelp = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.mnuEdit})
        Me.MenuItem2.Text = "Game"
        Me.MenuItem2.Enabled = False
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem34, Me.MenuItem31, Me.MenuItem38, Me.MenuItem32, Me.MenuItem59})
        Me.MenuItem34.Text = "New game"
        Me.MenuItem31.Text = "High scores"
        Me.MenuItem38.Text = "Players..."
        Me.MenuItem32.Text = "-"
        Me.MenuItem59.Text = "Exit"
        Me.MenuItem3.Text = "Options"
        Me.MenuItem3.Enabled = False
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem36, Me.MenuItem35, Me.MenuItem10, Me.MenuItem7, Me.mnuShowInfo, Me.MenuItem5, Me.MenuItem18, Me.MenuItem33, Me.mnuKeyDelay, Me.mnuFullScreen, Me.MenuItem11, Me.MenuItem8, Me.MenuItem9})
        Me.MenuItem36.Text = "Images..."
        Me.MenuItem35.Text = "Recent"
        Me.MenuItem35.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem41, Me.MenuItem42, Me.MenuItem43, Me.MenuItem44, Me.MenuItem45, Me.MenuItem46, Me.MenuItem47, Me.MenuItem48, Me.MenuItem49, Me.MenuItem50})
        Me.MenuItem41.Enabled = False
        Me.MenuItem42.Enabled = False
        Me.MenuItem43.Enabled = False
        Me.MenuItem44.Enabled = False
        Me.MenuItem45.Enabled = False
        Me.MenuItem46.Enabled = False
        Me.MenuItem47.Enabled = False
        Me.MenuItem48.Enabled = False
        Me.MenuItem49.Enabled = False
        Me.MenuItem50.Enabled = False
        Me.MenuItem10.Text = "-"
        Me.MenuItem7.Text = "Grid"
        Me.mnuShowInfo.Text = "Info"
        Me.MenuItem5.Text = "Sound"
        Me.MenuItem18.Text = "Switch keys"
        Me.MenuItem33.Text = "Tips"
        Me.mnuKeyDelay.Text = "Key delay..."
        Me.mnuFullScreen.Text = "Full screen"
        Me.MenuItem11.Text = "-"
        Me.MenuItem8.Text = "Black"
        Me.MenuItem9.Text = "White"
        Me.mnuEdit.Text = "Edit"
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste})
        Me.mnuCut.Text = "Cut"
        Me.mnuCopy.Text = "Copy"
        Me.mnuPaste.Text = "Paste"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmuShowInfo, Me.cmuShowGrid, Me.cmuTips, Me.cmuSound, Me.MenuItem6, Me.cmuColorBlack, Me.cmuColorWhite, Me.MenuItem15, Me.cmuImages, Me.MenuItem17, Me.cmuExit})
        Me.cmuShowInfo.Text = "Info"
        Me.cmuShowGrid.Text = "Grid"
        Me.cmuTips.Text = "Tips"
        Me.cmuSound.Text = "Sound"
        Me.MenuItem6.Text = "-"
        Me.cmuColorBlack.Text = "Black"
        Me.cmuColorWhite.Text = "White"
        Me.MenuItem15.Text = "-"
        Me.cmuImages.Text = "Images..."
        Me.MenuItem17.Text = "-"
        Me.cmuExit.Text = "Exit"
        '
        'Timer2, Timer3
        '
        Me.Timer2.Interval = 1000
        Me.Timer3.Interval = 200
        '
        'Title screen
        '
        Me.picScreen.Bounds = New System.Drawing.Rectangle(0, 0, 240, 294)
        Me.picScreen.Image = New System.Drawing.Bitmap(AppDir() & "screen.png")
        Me.picNew.Bounds = New System.Drawing.Rectangle(70, 110, 100, 30)
        Me.picNew.Image = New System.Drawing.Bitmap(AppDir() & "new.png")
        Me.picPlay.Bounds = New System.Drawing.Rectangle(70, 150, 100, 30)
        Me.picPlay.Image = New System.Drawing.Bitmap(AppDir() & "play.png")
        Me.picHelp.Bounds = New System.Drawing.Rectangle(70, 190, 100, 30)
        Me.picHelp.Image = New System.Drawing.Bitmap(AppDir() & "help.png")
        Me.picExit.Bounds = New System.Drawing.Rectangle(70, 230, 100, 30)
        Me.picExit.Image = New System.Drawing.Bitmap(AppDir() & "exit.png")
        Me.pic_nPressed.Bounds = Me.picNew.Bounds
        Me.pic_nPressed.Image = New System.Drawing.Bitmap(AppDir() & "new_pressed.png")
        Me.pic_nPressed.Visible = False
        Me.pic_pPressed.Bounds = Me.picPlay.Bounds
        Me.pic_pPressed.Image = New System.Drawing.Bitmap(AppDir() & "play_pressed.png")
        Me.pic_pPressed.Visible = False
        Me.pic_hPressed.Bounds = Me.picHelp.Bounds
        Me.pic_hPressed.Image = New System.Drawing.Bitmap(AppDir() & "help_pressed.png")
        Me.pic_hPressed.Visible = False
        Me.pic_sPressed.Bounds = Me.picExit.Bounds
        Me.pic_sPressed.Image = New System.Drawing.Bitmap(AppDir() & "exit_pressed.png")
        Me.pic_sPressed.Visible = False
        '
        'Panel2: player names
        '
        Me.Panel2.Bounds = New System.Drawing.Rectangle(0, 0, 240, 280)
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Visible = False
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label_p2, Me.Label_PN1, Me.txtPN1, Me.Label_PN2, Me.txtPN2, Me.Label_PN3, Me.txtPN3, Me.Label_PN4, Me.txtPN4, Me.btnOK_p2, Me.btnCancel_p2})
        Me.Label_p2.Bounds = New System.Drawing.Rectangle(16, 10, 200, 16)
        Me.Label_p2.Text = "Player names:"
        Me.Label_PN1.Bounds = New System.Drawing.Rectangle(16, 40, 64, 16)
        Me.Label_PN1.Text = "Player 1"
        Me.txtPN1.Bounds = New System.Drawing.Rectangle(80, 38, 140, 20)
        Me.Label_PN2.Bounds = New System.Drawing.Rectangle(16, 70, 64, 16)
        Me.Label_PN2.Text = "Player 2"
        Me.txtPN2.Bounds = New System.Drawing.Rectangle(80, 68, 140, 20)
        Me.Label_PN3.Bounds = New System.Drawing.Rectangle(16, 100, 64, 16)
        Me.Label_PN3.Text = "Player 3"
        Me.txtPN3.Bounds = New System.Drawing.Rectangle(80, 98, 140, 20)
        Me.Label_PN4.Bounds = New System.Drawing.Rectangle(16, 130, 64, 16)
        Me.Label_PN4.Text = "Player 4"
        Me.txtPN4.Bounds = New System.Drawing.Rectangle(80, 128, 140, 20)
        Me.btnOK_p2.Bounds = New System.Drawing.Rectangle(16, 160, 64, 24)
        Me.btnOK_p2.Text = "OK"
        Me.btnCancel_p2.Bounds = New System.Drawing.Rectangle(150, 160, 64, 24)
        Me.btnCancel_p2.Text = "Cancel"
        '
        'Panel3: high scores; Label5 and Label8 mark a row of txtHighScore
        '
        Me.Panel3.Bounds = New System.Drawing.Rectangle(0, 0, 240, 280)
        Me.Panel3.Visible = False
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.Label8, Me.Label7, Me.txtHighScore, Me.btnOK_p3})
        Me.Label5.Bounds = New System.Drawing.Rectangle(2, 50, 12, 14)
        Me.Label5.Text = ">"
        Me.Label5.Visible = False
        Me.Label8.Bounds = New System.Drawing.Rectangle(226, 50, 12, 14)
        Me.Label8.Text = "<"
        Me.Label8.Visible = False
        Me.Label7.Bounds = New System.Drawing.Rectangle(16, 10, 208, 16)
        Me.Label7.Text = "High scores"
        Me.txtHighScore.Bounds = New System.Drawing.Rectangle(16, 30, 208, 190)
        Me.txtHighScore.Multiline = True
        Me.txtHighScore.ReadOnly = True
        Me.btnOK_p3.Bounds = New System.Drawing.Rectangle(88, 230, 64, 24)
        Me.btnOK_p3.Text = "OK"
        '
        'Panel5: key delay
        '
        Me.Panel5.Bounds = New System.Drawing.Rectangle(0, 0, 240, 280)
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Visible = False
        Me.Panel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1_p5, Me.txtKeyDelay, Me.Label2_p5, Me.btnOK_p5, Me.btnCancel_p5})
        Me.Label1_p5.Bounds = New System.Drawing.Rectangle(16, 10, 200, 16)
        Me.Label1_p5.Text = "Key delay (ms):"
        Me.txtKeyDelay.Bounds = New System.Drawing.Rectangle(16, 30, 100, 20)
        Me.Label2_p5.Bounds = New System.Drawing.Rectangle(16, 56, 200, 32)
        Me.Label2_p5.Text = "Keys closer together than this are dropped."
        Me.btnOK_p5.Bounds = New System.Drawing.Rectangle(16, 100, 64, 24)
        Me.btnOK_p5.Text = "OK"
        Me.btnCancel_p5.Bounds = New System.Drawing.Rectangle(150, 100, 64, 24)
        Me.btnCancel_p5.Text = "Cancel"
        '
        'Info strip
        '
        Me.lblClock.Bounds = New System.Drawing.Rectangle(16, 4, 76, 16)
        Me.lblCounter.Bounds = New System.Drawing.Rectangle(16, 22, 76, 16)
        Me.lblName.Bounds = New System.Drawing.Rectangle(96, 4, 128, 16)
        Me.lblHelp.Bounds = New System.Drawing.Rectangle(96, 22, 128, 16)
        Me.ProgressBar1.Bounds = New System.Drawing.Rectangle(19, 264, 200, 16)
        Me.ProgressBar1.Visible = False
        '
        'Tiles PictureBox1 to PictureBox16 in the flush layout; boards PictureBox17 and 18 behind them
        '
        Me.PictureBox17.ContextMenu = Me.ContextMenu1
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.ContextMenu = Me.ContextMenu1
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Form1
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pic_nPressed, Me.pic_pPressed, Me.pic_hPressed, Me.pic_sPressed, Me.picNew, Me.picPlay, Me.picHelp, Me.picExit, Me.picScreen, Me.Panel2, Me.Panel3, Me.Panel5, Me.lblClock, Me.lblCounter, Me.lblName, Me.lblHelp, Me.ProgressBar1})
        Dim tiles() As System.Windows.Forms.PictureBox = {Me.PictureBox1, Me.PictureBox2, Me.PictureBox3, Me.PictureBox4, Me.PictureBox5, Me.PictureBox6, Me.PictureBox7, Me.PictureBox8, Me.PictureBox9, Me.PictureBox10, Me.PictureBox11, Me.PictureBox12, Me.PictureBox13, Me.PictureBox14, Me.PictureBox15, Me.PictureBox16}
        For k As Integer = 0 To 15
            tiles(k).Bounds = New System.Drawing.Rectangle(19 + (k Mod 4) * 50, 49 + (k \ 4) * 50, 50, 50)
            tiles(k).SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            tiles(k).ContextMenu = Me.ContextMenu1
            Me.Controls.Add(tiles(k))
        Next
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.PictureBox18)
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Menu = Me.MainMenu1
        Me.KeyPreview = True
        Me.Text = "SamLoyd"
    End Sub

End Class
