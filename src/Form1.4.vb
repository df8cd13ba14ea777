' Handles the view menus of a board of sixteen pictures laid out four across and four down. It
' toggles sound, the info labels, a key-switch flag and a grid view, switches the background
' between black and white, and picks which of ten image folders supplies the pictures. The grid
' toggle moves each picture, in the order given by nr, into either spaced or touching cells, then
' reloads the board image at the size that frames them. Two picture boxes are stacked at the same
' spot, and the colour handlers choose which of them is visible. The folder handlers store the
' chosen folder in fp, which the grid toggle later passes to the board loaders.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields have no As clause, so each is an Object. The handlers store Booleans in sound,
    ''' switchkeys, clicked, showgrid and ShowInfo, and strings in fBackColor and ViewState, and
    ''' they compare platform with "Windows CE". i is the loop counter of the grid toggle.
    ''' </summary>
    Public i
    Public sound
    Public platform
    Public switchkeys
    Public fBackColor
    Public clicked
    Public showgrid
    Public ShowInfo
    Public ViewState
    ''' <summary>
    ''' Maps a board position from 1 to 16, counted left to right and then top to bottom, to the
    ''' index in MyPicArray of the picture shown there. The grid toggle reads nr(1) through nr(16).
    ''' </summary>
    Public nr()

    ''' <summary>
    ''' The picRef member of each entry is the control that the grid toggle resizes and moves.
    ''' </summary>
    Public MyPicArray() As PicStructure

    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents lblCounter As System.Windows.Forms.Label
    Friend WithEvents lblClock As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Loads board.png from folder fp into both stacked boxes at 240 by 240, placed at (0, 49),
    ''' which is larger than the 200-pixel frame that ReadNoGrid uses.
    ''' </summary>
    Private Sub fsReadNoGrid(ByVal fp As String)
        Try

            ' On Windows CE the path adds its own leading slash. The desktop branch appends "png"
            ' straight to AppDir(), so there AppDir() must end with a separator.
            If platform = "Windows CE" Then

                Dim MyIconThumbH As New Bitmap(AppDir() & "/png/" & fp & "/board.png")
                ' Disposing the old image before assigning the new one releases its bitmap at once
                ' rather than leaving it to the garbage collector.
                If Not Me.PictureBox17.Image Is Nothing Then Me.PictureBox17.Image.Dispose()
                Me.PictureBox17.Image = MyIconThumbH
                Me.PictureBox17.Height = 240
                Me.PictureBox17.Width = 240
                Me.PictureBox17.Left = 0
                Me.PictureBox17.Top = 49

                ' The same file is loaded a second time so that each box owns a separate Bitmap,
                ' and disposing one box's image later leaves the other intact.
                Dim MyIconThumbW As New Bitmap(AppDir() & "/png/" & fp & "/board.png")
                If Not Me.PictureBox18.Image Is Nothing Then Me.PictureBox18.Image.Dispose()
                Me.PictureBox18.Image = MyIconThumbW
                Me.PictureBox18.Height = 240
                Me.PictureBox18.Width = 240
                Me.PictureBox18.Left = 0
                Me.PictureBox18.Top = 49

            ElseIf platform <> "Windows CE" Then

                Dim MyIconThumbH As New Bitmap(AppDir() & "png" & System.IO.Path.DirectorySeparatorChar & fp & System.IO.Path.DirectorySeparatorChar & "board.png")
                If Not Me.PictureBox17.Image Is Nothing Then Me.PictureBox17.Image.Dispose()
                Me.PictureBox17.Image = MyIconThumbH
                Me.PictureBox17.Height = 240
                Me.PictureBox17.Width = 240
                Me.PictureBox17.Left = 0
                Me.PictureBox17.Top = 49

                Dim MyIconThumbW As New Bitmap(AppDir() & "png" & System.IO.Path.DirectorySeparatorChar & fp & System.IO.Path.DirectorySeparatorChar & "board.png")
                If Not Me.PictureBox18.Image Is Nothing Then Me.PictureBox18.Image.Dispose()
                Me.PictureBox18.Image = MyIconThumbW
                Me.PictureBox18.Height = 240
                Me.PictureBox18.Width = 240
                Me.PictureBox18.Left = 0
                Me.PictureBox18.Top = 49

            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A single handler serves both the main menu item and cmuSound, and it sets both check marks
    ''' to the new value of the flag so the two menus agree.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click, cmuSound.Click
        If sound = True Then
            sound = False
            MenuItem5.Checked = False
            cmuSound.Checked = False
        ElseIf sound = False Then
            sound = True
            MenuItem5.Checked = True
            cmuSound.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the clock, help, counter and name labels together, and mirrors the state on
    ''' both menus.
    ''' </summary>
    Private Sub mnuShowInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowInfo.Click, cmuShowInfo.Click
        If ShowInfo = True Then
            ShowInfo = False
            mnuShowInfo.Checked = False
            cmuShowInfo.Checked = False
            lblClock.Visible = False
            lblHelp.Visible = False
            lblCounter.Visible = False
            lblName.Visible = False
        ElseIf ShowInfo = False Then
            ShowInfo = True
            mnuShowInfo.Checked = True
            cmuShowInfo.Checked = True
            lblClock.Visible = True
            lblHelp.Visible = True
            lblCounter.Visible = True
            lblName.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Flips only switchkeys and its own check mark; no context-menu item is wired to this handler.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        If switchkeys = True Then
            switchkeys = False
            MenuItem18.Checked = False
        ElseIf switchkeys = False Then
            switchkeys = True
            MenuItem18.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Switches between the spaced grid view and the plain view. Each branch sizes the pictures to
    ''' 50 by 50, places all sixteen, reloads the board image from folder fp at the matching size,
    ''' repaints, and calls InitGxy only after every picture is in its new place.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click, cmuShowGrid.Click
        ' clicked blocks a second toggle while one is running, and each branch sets it back to
        ' False as its last step.
        If clicked = True Then
            Exit Sub
        End If
        clicked = True
        For i = 1 To 16
            MyPicArray(i).picRef.Width = 50
            MyPicArray(nr(i)).picRef.Height = 50
        Next i
        ' Grid view uses 50-pixel cells with 6-pixel gaps, so columns sit at 10, 66, 122 and 178
        ' and rows at 40, 96, 152 and 208. The last cell ends at 178 + 50 = 228, the same right
        ' edge as the 218-pixel board that ReadGrid places at 10.
        If showgrid = False Then
            showgrid = True
            ' ViewState records the layout as a string: "2" for the grid view and "1" for the
            ' plain view.
            ViewState = "2"
            ' Position k goes to MyPicArray(nr(k)), so changing nr changes which picture lands in
            ' each cell without touching these coordinates.
            MyPicArray(nr(1)).picRef.Left = 10
            MyPicArray(nr(1)).picRef.Top = 40
            MyPicArray(nr(2)).picRef.Left = 66
            MyPicArray(nr(2)).picRef.Top = 40
            MyPicArray(nr(3)).picRef.Left = 122
            MyPicArray(nr(3)).picRef.Top = 40
            MyPicArray(nr(4)).picRef.Left = 178
            MyPicArray(nr(4)).picRef.Top = 40
            MyPicArray(nr(5)).picRef.Left = 10
            MyPicArray(nr(5)).picRef.Top = 96
            MyPicArray(nr(6)).picRef.Left = 66
            MyPicArray(nr(6)).picRef.Top = 96
            MyPicArray(nr(7)).picRef.Left = 122
            MyPicArray(nr(7)).picRef.Top = 96
            MyPicArray(nr(8)).picRef.Left = 178
            MyPicArray(nr(8)).picRef.Top = 96
            MyPicArray(nr(9)).picRef.Left = 10
            MyPicArray(nr(9)).picRef.Top = 152
            MyPicArray(nr(10)).picRef.Left = 66
            MyPicArray(nr(10)).picRef.Top = 152
            MyPicArray(nr(11)).picRef.Left = 122
            MyPicArray(nr(11)).picRef.Top = 152
            MyPicArray(nr(12)).picRef.Left = 178
            MyPicArray(nr(12)).picRef.Top = 152
            MyPicArray(nr(13)).picRef.Left = 10
            MyPicArray(nr(13)).picRef.Top = 208
            MyPicArray(nr(14)).picRef.Left = 66
            MyPicArray(nr(14)).picRef.Top = 208
            MyPicArray(nr(15)).picRef.Left = 122
            MyPicArray(nr(15)).picRef.Top = 208
            MyPicArray(nr(16)).picRef.Left = 178
            MyPicArray(nr(16)).picRef.Top = 208
            ' ReadGrid swaps in the gridded board images, sized to frame the cells set above.
            ReadGrid(fp)
            Refresh()
            InitGxy()
            MenuItem7.Checked = True
            cmuShowGrid.Checked = True
            clicked = False
        ElseIf showgrid = True Then
            showgrid = False
            ViewState = "1"
            MyPicArray(nr(1)).picRef.Left = 19
            MyPicArray(nr(1)).picRef.Top = 49
            MyPicArray(nr(2)).picRef.Left = 69
            MyPicArray(nr(2)).picRef.Top = 49
            MyPicArray(nr(3)).picRef.Left = 119
            MyPicArray(nr(3)).picRef.Top = 49
            MyPicArray(nr(4)).picRef.Left = 169
            MyPicArray(nr(4)).picRef.Top = 49
            MyPicArray(nr(5)).picRef.Left = 19
            MyPicArray(nr(5)).picRef.Top = 99
            MyPicArray(nr(6)).picRef.Left = 69
            MyPicArray(nr(6)).picRef.Top = 99
            MyPicArray(nr(7)).picRef.Left = 119
            MyPicArray(nr(7)).picRef.Top = 99
            MyPicArray(nr(8)).picRef.Left = 169
            MyPicArray(nr(8)).picRef.Top = 99
            MyPicArray(nr(9)).picRef.Left = 19
            MyPicArray(nr(9)).picRef.Top = 149
            MyPicArray(nr(10)).picRef.Left = 69
            MyPicArray(nr(10)).picRef.Top = 149
            MyPicArray(nr(11)).picRef.Left = 119
            MyPicArray(nr(11)).picRef.Top = 149
            MyPicArray(nr(12)).picRef.Left = 169
            MyPicArray(nr(12)).picRef.Top = 149
            MyPicArray(nr(13)).picRef.Left = 19
            MyPicArray(nr(13)).picRef.Top = 199
            MyPicArray(nr(14)).picRef.Left = 69
            MyPicArray(nr(14)).picRef.Top = 199
            MyPicArray(nr(15)).picRef.Left = 119
            MyPicArray(nr(15)).picRef.Top = 199
            MyPicArray(nr(16)).picRef.Left = 169
            MyPicArray(nr(16)).picRef.Top = 199
            ' ReadNoGrid restores the plain board image sized to this tighter layout.
            ReadNoGrid(fp)
            Refresh()
            InitGxy()
            MenuItem7.Checked = False
            cmuShowGrid.Checked = False
            clicked = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the same board.png into both stacked boxes at 200 by 200 from (19, 49). If a bitmap
    ''' fails to load, the empty Catch skips the remaining steps without notice, so PictureBox17 may
    ''' already show the new board while PictureBox18 keeps its old one.
    ''' </summary>
    Private Sub ReadNoGrid(ByVal fp As String)
        Try

            If platform = "Windows CE" Then

                Dim MyIconThumbH As New Bitmap(AppDir() & "/png/" & fp & "/board.png")
                If Not Me.PictureBox17.Image Is Nothing Then Me.PictureBox17.Image.Dispose()
                Me.PictureBox17.Image = MyIconThumbH
                Me.PictureBox17.Height = 200
                Me.PictureBox17.Width = 200
                Me.PictureBox17.Left = 19
                Me.PictureBox17.Top = 49

                Dim MyIconThumbW As New Bitmap(AppDir() & "/png/" & fp & "/board.png")
                If Not Me.PictureBox18.Image Is Nothing Then Me.PictureBox18.Image.Dispose()
                Me.PictureBox18.Image = MyIconThumbW
                Me.PictureBox18.Height = 200
                Me.PictureBox18.Width = 200
                Me.PictureBox18.Left = 19
                Me.PictureBox18.Top = 49

            ElseIf platform <> "Windows CE" Then

                Dim MyIconThumbH As New Bitmap(AppDir() & "png" & System.IO.Path.DirectorySeparatorChar & fp & System.IO.Path.DirectorySeparatorChar & "board.png")
                If Not Me.PictureBox17.Image Is Nothing Then Me.PictureBox17.Image.Dispose()
                Me.PictureBox17.Image = MyIconThumbH
                Me.PictureBox17.Height = 200
                Me.PictureBox17.Width = 200
                Me.PictureBox17.Left = 19
                Me.PictureBox17.Top = 49

                Dim MyIconThumbW As New Bitmap(AppDir() & "png" & System.IO.Path.DirectorySeparatorChar & fp & System.IO.Path.DirectorySeparatorChar & "board.png")
                If Not Me.PictureBox18.Image Is Nothing Then Me.PictureBox18.Image.Dispose()
                Me.PictureBox18.Image = MyIconThumbW
                Me.PictureBox18.Height = 200
                Me.PictureBox18.Width = 200
                Me.PictureBox18.Left = 19
                Me.PictureBox18.Top = 49

            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Gives each box a file of its own: boardHb.png goes to PictureBox17, which the black theme
    ''' shows, and boardHw.png goes to PictureBox18, which the white theme shows. Both are 218 by
    ''' 218 at (10, 40).
    ''' </summary>
    Private Sub ReadGrid(ByVal fp As String)
        Try
            If platform = "Windows CE" Then
                Dim MyIconThumbH As New Bitmap(AppDir() & "/png/" & fp & "/boardHb.png")
                If Not Me.PictureBox17.Image Is Nothing Then Me.PictureBox17.Image.Dispose()
                Me.PictureBox17.Image = MyIconThumbH
                Me.PictureBox17.Height = 218
                Me.PictureBox17.Width = 218
                Me.PictureBox17.Left = 10
                Me.PictureBox17.Top = 40

                Dim MyIconThumbW As New Bitmap(AppDir() & "/png/" & fp & "/boardHw.png")
                If Not Me.PictureBox18.Image Is Nothing Then Me.PictureBox18.Image.Dispose()
                Me.PictureBox18.Image = MyIconThumbW
                Me.PictureBox18.Height = 218
                Me.PictureBox18.Width = 218
                Me.PictureBox18.Left = 10
                Me.PictureBox18.Top = 40

            ElseIf platform <> "Windows CE" Then

                ' Built with DirectorySeparatorChar; with a backslash separator this yields
                ' png\<fp>\boardHb.png after AppDir().
                Dim MyIconThumbH As New Bitmap(AppDir() & "png" & System.IO.Path.DirectorySeparatorChar & fp & System.IO.Path.DirectorySeparatorChar & "boardHb.png")
                If Not Me.PictureBox17.Image Is Nothing Then Me.PictureBox17.Image.Dispose()
                Me.PictureBox17.Image = MyIconThumbH
                Me.PictureBox17.Height = 218
                Me.PictureBox17.Width = 218
                Me.PictureBox17.Left = 10
                Me.PictureBox17.Top = 40

                Dim MyIconThumbW As New Bitmap(AppDir() & "png" & System.IO.Path.DirectorySeparatorChar & fp & System.IO.Path.DirectorySeparatorChar & "boardHw.png")
                If Not Me.PictureBox18.Image Is Nothing Then Me.PictureBox18.Image.Dispose()
                Me.PictureBox18.Image = MyIconThumbW
                Me.PictureBox18.Height = 218
                Me.PictureBox18.Width = 218
                Me.PictureBox18.Left = 10
                Me.PictureBox18.Top = 40

            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Applies the black theme. If MenuItem2 is disabled, both board boxes are hidden. Otherwise,
    ''' if MenuItem3 is disabled, PictureBox17 is shown on top. If both menu items are enabled, the
    ''' boxes keep their visibility.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click, cmuColorBlack.Click
        fBackColor = "black"
        If MenuItem2.Enabled = False Then
            PictureBox17.Visible = False
            PictureBox18.Visible = False
        ElseIf MenuItem3.Enabled = False Then
            PictureBox18.Visible = False
            PictureBox17.Visible = True
            PictureBox17.BringToFront()
        End If
        ' The labels take the form's background with white text so they stay readable on black.
        Me.BackColor = Color.Black
        lblClock.BackColor = Color.Black
        lblHelp.BackColor = Color.Black
        lblCounter.BackColor = Color.Black
        lblName.BackColor = Color.Black
        lblClock.ForeColor = Color.White
        lblHelp.ForeColor = Color.White
        lblCounter.ForeColor = Color.White
        lblName.ForeColor = Color.White
        ' The main and context menu checks are set as a pair so that exactly one colour is checked
        ' in each menu.
        MenuItem8.Checked = True
        MenuItem9.Checked = False
        cmuColorBlack.Checked = True
        cmuColorWhite.Checked = False
    End Sub

    ''' <summary>
    ''' Mirrors the black handler: the white theme shows PictureBox18 and uses black label text.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click, cmuColorWhite.Click
        fBackColor = "white"
        If MenuItem2.Enabled = False Then
            PictureBox17.Visible = False
            PictureBox18.Visible = False
        ElseIf MenuItem3.Enabled = False Then
            PictureBox17.Visible = False
            PictureBox18.Visible = True
            PictureBox18.BringToFront()
        End If
        Me.BackColor = Color.White
        lblClock.BackColor = Color.White
        lblHelp.BackColor = Color.White
        lblCounter.BackColor = Color.White
        lblName.BackColor = Color.White
        lblClock.ForeColor = Color.Black
        lblHelp.ForeColor = Color.Black
        lblCounter.ForeColor = Color.Black
        lblName.ForeColor = Color.Black
        MenuItem8.Checked = False
        MenuItem9.Checked = True
        cmuColorBlack.Checked = False
        cmuColorWhite.Checked = True
    End Sub

    ''' <summary>
    ''' Each of the ten folder handlers loads folder n through ReadFiles, moves the check mark to
    ''' its own item, records the folder in fp for later board reloads, and stores its menu number
    ''' in imgchk. MenuItem41 uses folder(1), so imgchk minus 40 gives the folder index.
    ''' </summary>
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        ' ReadFiles runs before fp is updated, so while it runs fp still holds the folder chosen
        ' before.
        ReadFiles(folder(1))
        ' Clearing comes before checking, so the mark set on the next line is not removed.
        UncheckImageMenuItems()
        MenuItem41.Checked = True
        fp = folder(1)
        imgchk = 41
    End Sub

    ''' <summary>
    ''' Same steps for folder(2), with imgchk set to 42.
    ''' </summary>
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        ReadFiles(folder(2))
        UncheckImageMenuItems()
        MenuItem42.Checked = True
        fp = folder(2)
        imgchk = 42
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        ReadFiles(folder(3))
        UncheckImageMenuItems()
        MenuItem43.Checked = True
        fp = folder(3)
        imgchk = 43
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        ReadFiles(folder(4))
        UncheckImageMenuItems()
        MenuItem44.Checked = True
        fp = folder(4)
        imgchk = 44
    End Sub

    ''' <summary>
    ''' Same steps for folder(5), with imgchk set to 45.
    ''' </summary>
    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        ReadFiles(folder(5))
        UncheckImageMenuItems()
        MenuItem45.Checked = True
        fp = folder(5)
        imgchk = 45
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        ReadFiles(folder(6))
        UncheckImageMenuItems()
        MenuItem46.Checked = True
        fp = folder(6)
        imgchk = 46
    End Sub

    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        ReadFiles(folder(7))
        UncheckImageMenuItems()
        MenuItem47.Checked = True
        fp = folder(7)
        imgchk = 47
    End Sub

    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        ReadFiles(folder(8))
        UncheckImageMenuItems()
        MenuItem48.Checked = True
        fp = folder(8)
        imgchk = 48
    End Sub

    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        ReadFiles(folder(9))
        UncheckImageMenuItems()
        MenuItem49.Checked = True
        fp = folder(9)
        imgchk = 49
    End Sub

    ''' <summary>
    ''' Last of the series: folder(10), with imgchk set to 50.
    ''' </summary>
    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        ReadFiles(folder(10))
        UncheckImageMenuItems()
        MenuItem50.Checked = True
        fp = folder(10)
        imgchk = 50
    End Sub

End Class
