Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gxy(k) is where board slot k lies in the current layout, as InitGxy last recorded it.
    ''' </summary>
    Public Gxy() As xyBoardStructure

    Private Declare Unicode Function PlaySound Lib "coredll.dll" (ByVal szSound As String, ByVal hMod As IntPtr, ByVal fdwSound As Integer) As Integer

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Environment.OSVersion.Platform = PlatformID.WinCE Then
            platform = "Windows CE"
            slash = "/"
        Else
            platform = Environment.OSVersion.Platform.ToString()
            slash = System.IO.Path.DirectorySeparatorChar.ToString()
        End If
        ReDim nr(16), MyPicArray(16), Gxy(16), sP(10), sB(10), sC(10), folder(10), MenuArray(50), PN(4)
        Dim tiles() As PictureBox = {PictureBox1, PictureBox2, PictureBox3, PictureBox4, PictureBox5, PictureBox6, PictureBox7, PictureBox8, PictureBox9, PictureBox10, PictureBox11, PictureBox12, PictureBox13, PictureBox14, PictureBox15, PictureBox16}
        Dim recent() As MenuItem = {MenuItem41, MenuItem42, MenuItem43, MenuItem44, MenuItem45, MenuItem46, MenuItem47, MenuItem48, MenuItem49, MenuItem50}
        Dim k As Integer
        For k = 1 To 16
            MyPicArray(k).picRef = tiles(k - 1)
            nr(k) = k
        Next
        For k = 41 To 50
            MenuArray(k).Item = recent(k - 41)
        Next
        ReadSettingsFile(sender, e)
        lblHelp.Text = PN(turn)
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        WriteSettingsFile()
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click, cmuImages.Click
        ShowPanel4()
    End Sub

    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click, cmuExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Loads 1.png to 16.png of the picture set fp into tiles 1 to 16, and the board that fits the
    ''' layout. With tips on, each tile carries its number.
    ''' </summary>
    Private Sub ReadFiles(ByVal fp As String)
        Dim dir As String = AppDir() & "png" & slash & fp & slash
        Dim k As Integer
        For k = 1 To 16
            Dim tile As New Bitmap(dir & k & ".png")
            If MenuItem33.Checked = True Then
                Dim g As Graphics = Graphics.FromImage(tile)
                g.DrawString(k, Font, Brushes.Red, 2, 2)
                g.Dispose()
            End If
            If Not MyPicArray(k).picRef.Image Is Nothing Then MyPicArray(k).picRef.Image.Dispose()
            MyPicArray(k).picRef.Image = tile
        Next
        If mnuFullScreen.Checked = True Then
            fsReadNoGrid(fp)
        ElseIf showgrid = True Then
            ReadGrid(fp)
        Else
            ReadNoGrid(fp)
        End If
        lblName.Text = fp
    End Sub

    ''' <summary>
    ''' Records where each slot lies, from the tiles standing in them now.
    ''' </summary>
    Private Sub InitGxy()
        Dim k As Integer
        For k = 1 To 16
            Gxy(k).picX = MyPicArray(nr(k)).picRef.Left
            Gxy(k).picY = MyPicArray(nr(k)).picRef.Top
        Next
    End Sub

    Private Sub UncheckImageMenuItems()
        Dim k As Integer
        For k = 41 To 50
            MenuArray(k).Item.Checked = False
        Next
    End Sub

    Private Sub AddMenu()
        Menu = MainMenu1
    End Sub

    Private Sub RemoveMenu()
        Menu = Nothing
    End Sub

    ''' <summary>
    ''' Hides the soft keyboard of a Windows CE device.
    ''' </summary>
    Private Sub HideSIP()
        Dim sip As New ipanel
        sip.Enabled = False
    End Sub

    Private Sub SoundPlay1()
        PlayWave(AppDir() & "sound1.wav")
    End Sub

    Private Sub SoundPlay4()
        PlayWave(AppDir() & "sound4.wav")
    End Sub

    Private Sub PlayWave(ByVal path As String)
        If platform = "Windows CE" Then
            PlaySound(path, IntPtr.Zero, SoundFlags.Async Or SoundFlags.NoDefault)
        Else
            Dim player As New System.Media.SoundPlayer(path)
            player.Play()
        End If
    End Sub

    ''' <summary>
    ''' MenuItem33 and cmuTips show one setting; the tiles are read again with or without numbers.
    ''' </summary>
    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click, cmuTips.Click
        If MenuItem33.Checked = True Then
            MenuItem33.Checked = False
            cmuTips.Checked = False
        ElseIf MenuItem33.Checked = False Then
            MenuItem33.Checked = True
            cmuTips.Checked = True
        End If
        ReadFiles(fp)
    End Sub

End Class
