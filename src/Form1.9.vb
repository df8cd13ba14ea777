Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " title screen "
    ''' <summary>
    ''' A click on a title button or its pressed image shows the pressed image; Timer3 then does
    ''' the button's job.
    ''' </summary>
    Private Sub picNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picNew.Click, pic_nPressed.Click, picPlay.Click, pic_pPressed.Click, picHelp.Click, pic_hPressed.Click, picExit.Click, pic_sPressed.Click
        ' Clicks on a button and on its pressed image both come here, so clicking the pressed
        ' image again only re-arms Timer3. If several pressed images are visible when Timer3
        ' fires, only the first in the order new, play, help, exit is acted on and hidden.
        If sender Is picNew Or sender Is pic_nPressed Then
            pic_nPressed.Visible = True
        ElseIf sender Is picPlay Or sender Is pic_pPressed Then
            pic_pPressed.Visible = True
        ElseIf sender Is picHelp Or sender Is pic_hPressed Then
            pic_hPressed.Visible = True
        ElseIf sender Is picExit Or sender Is pic_sPressed Then
            pic_sPressed.Visible = True
        End If
        ' The job waits for a Timer3 tick so the pressed image gets painted first; the tests pump
        ' messages for 500 ms to let that tick arrive.
        Timer3.Enabled = True
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Timer3 is stopped before the job runs, so each click acts once. The help branch's
        ' MessageBox runs its own message loop, and a timer still running there would tick again.
        Timer3.Enabled = False
        If pic_nPressed.Visible Then
            pic_nPressed.Visible = False
            ' The title is left first, then a game starts exactly as Game > New game does:
            ' shuffled, with Timer2 running and the gap hidden.
            picScreen_Click(sender, e)
            MenuItem34_Click(sender, e)
        ElseIf pic_pPressed.Visible Then
            pic_pPressed.Visible = False
            ' Play only leaves the title. Timer2 stays off, so SlideTile refuses every move until
            ' a new game starts.
            picScreen_Click(sender, e)
        ElseIf pic_hPressed.Visible Then
            pic_hPressed.Visible = False
            ' The title screen stays up behind the help box.
            MessageBox.Show("Game > New game shuffles the picture. Click a tile beside the gap, or press an arrow key, to slide it into the gap. Put every tile back in its place to solve the puzzle: the fewer moves, the higher in the high scores.", "Help")
        ElseIf pic_sPressed.Visible Then
            pic_sPressed.Visible = False
            ' Close raises Closing, so Form1_Closing writes the settings before the program ends.
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Leaves the title: the menus come back and the board of the current colour shows behind the
    ''' tiles.
    ''' </summary>
    Private Sub picScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picScreen.Click
        ' SlideTile ignores moves while picScreen is visible, so hiding it here is what lets play
        ' begin.
        picScreen.Visible = False
        picNew.Visible = False
        picPlay.Visible = False
        picHelp.Visible = False
        picExit.Visible = False
        ' These two menus stay disabled while the title is up, as the start-up test checks.
        MenuItem2.Enabled = True
        MenuItem3.Enabled = True
        ' At most one board shows: the black one for "black" and the white one for "white". Any
        ' other value of fBackColor shows neither.
        PictureBox17.Visible = (fBackColor = "black")
        PictureBox18.Visible = (fBackColor = "white")
    End Sub
#End Region

#Region " players "
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        ' With ShowPanel set, SlideTile ignores clicks and arrow keys until ClosePanel clears it.
        ShowPanel = True
        ' The boxes get copies of the names, so Cancel leaves PN as it was.
        txtPN1.Text = PN(1)
        txtPN2.Text = PN(2)
        txtPN3.Text = PN(3)
        txtPN4.Text = PN(4)
        Panel2.Visible = True
        Panel2.BringToFront()
    End Sub

    Private Sub btnOK_p2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK_p2.Click
        ' Names are taken as typed, empty ones too. Solved skips empty names when it passes the
        ' turn.
        PN(1) = txtPN1.Text
        PN(2) = txtPN2.Text
        PN(3) = txtPN3.Text
        PN(4) = txtPN4.Text
        lblHelp.Text = PN(turn)
        ClosePanel(Panel2)
    End Sub

    Private Sub btnCancel_p2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_p2.Click
        ClosePanel(Panel2)
    End Sub
#End Region

    ''' <summary>
    ''' Full screen: no border, maximized, 60-pixel tiles on the 240-pixel board of fsReadNoGrid.
    ''' Off again, the window and the current grid layout come back through MenuItem7_Click.
    ''' </summary>
    Private Sub mnuFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFullScreen.Click
        If mnuFullScreen.Checked = False Then
            mnuFullScreen.Checked = True
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            WindowState = FormWindowState.Maximized
            Dim k As Integer
            For k = 1 To 16
                ' Tiles are placed by slot through nr, so the shuffle survives the change. Slot k
                ' gets a 60-pixel square in column (k-1) Mod 4 and row (k-1)\4, 49 pixels down;
                ' slot 6, for example, is at (60, 109).
                MyPicArray(nr(k)).picRef.Bounds = New Rectangle(((k - 1) Mod 4) * 60, 49 + ((k - 1) \ 4) * 60, 60, 60)
            Next
            fsReadNoGrid(fp)
            ' Swap moves tiles to the positions in Gxy, so these must be recorded again after the
            ' relayout, or slides would jump back to the old positions.
            InitGxy()
        Else
            mnuFullScreen.Checked = False
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
            WindowState = FormWindowState.Normal
            ' This restores the window's original client size.
            ClientSize = New Size(240, 294)
            ' MenuItem7_Click switches the grid on or off, so showgrid is flipped first to bring
            ' back the layout that was in use before full screen, with 50-pixel tiles.
            showgrid = Not showgrid
            MenuItem7_Click(sender, e)
        End If
    End Sub

End Class
