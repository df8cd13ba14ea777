Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' keydelay is the least time in milliseconds between two arrow keys; lastkey is when the last
    ''' one was taken (Environment.TickCount).
    ''' </summary>
    Public keydelay, lastkey

    ''' <summary>
    ''' Shuffles by sliding a random neighbour of the gap into it, ce to cycle times, so the puzzle
    ''' stays solvable; then the clock and the counter start from zero with the gap hidden.
    ''' </summary>
    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Dim moves As Integer = New RandomProportional().Next(ce, cycle + 1)
        Dim neighbour As New Random
        Dim k, gap, slot As Integer
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        For k = 1 To moves
            gap = Array.IndexOf(nr, 16)
            Do
                slot = gap + Choose(neighbour.Next(1, 5), -4, 4, -1, 1)
            Loop Until Beside(slot, gap)
            Swap(slot, gap)
            ProgressBar1.Value = k
            ProgressBar1.Refresh()
        Next
        ProgressBar1.Visible = False
        counter = 0
        lblCounter.Text = counter
        lblClock.Text = "00:00:00"
        Timer2.Enabled = True
        MyPicArray(16).picRef.Visible = False
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        lblClock.Text = TimeSpan.Parse(lblClock.Text).Add(TimeSpan.FromSeconds(1)).ToString()
    End Sub

    ''' <summary>
    ''' True where slot lies on the board next to the gap: above, below, or beside it in one row.
    ''' </summary>
    Private Function Beside(ByVal slot As Integer, ByVal gap As Integer) As Boolean
        If slot < 1 Or slot > 16 Then Return False
        Return Math.Abs(slot - gap) = 4 Or (Math.Abs(slot - gap) = 1 And (slot - 1) \ 4 = (gap - 1) \ 4)
    End Function

    ''' <summary>
    ''' The tiles at the two slots change places, each moved to the position its new slot has.
    ''' </summary>
    Private Sub Swap(ByVal slot As Integer, ByVal gap As Integer)
        Dim t = nr(slot)
        nr(slot) = nr(gap)
        nr(gap) = t
        MyPicArray(nr(slot)).picRef.Location = New Point(Gxy(slot).picX, Gxy(slot).picY)
        MyPicArray(nr(gap)).picRef.Location = New Point(Gxy(gap).picX, Gxy(gap).picY)
    End Sub

    ''' <summary>
    ''' Slides the tile at slot into the gap when it lies beside it and a game runs with no panel
    ''' or title up; the move that puts every tile home solves the puzzle.
    ''' </summary>
    Private Sub SlideTile(ByVal slot As Integer)
        Dim gap As Integer = Array.IndexOf(nr, 16)
        If ShowPanel = True Or picScreen.Visible Or Not Timer2.Enabled Or Not Beside(slot, gap) Then Exit Sub
        Swap(slot, gap)
        counter = counter + 1
        lblCounter.Text = counter
        Dim k As Integer
        For k = 1 To 16
            If nr(k) <> k Then Exit Sub
        Next
        Solved()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click, PictureBox2.Click, PictureBox3.Click, PictureBox4.Click, PictureBox5.Click, PictureBox6.Click, PictureBox7.Click, PictureBox8.Click, PictureBox9.Click, PictureBox10.Click, PictureBox11.Click, PictureBox12.Click, PictureBox13.Click, PictureBox14.Click, PictureBox15.Click, PictureBox16.Click
        Dim k As Integer
        For k = 1 To 16
            If MyPicArray(nr(k)).picRef Is sender Then
                SlideTile(k)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' An arrow slides the tile on the far side of the gap its way; Switch keys reverses them.
    ''' Keys that follow the last one within keydelay milliseconds are dropped.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim gap As Integer = Array.IndexOf(nr, 16)
        Dim slot As Integer
        If e.KeyCode = Keys.Left Then
            slot = gap + 1
        ElseIf e.KeyCode = Keys.Right Then
            slot = gap - 1
        ElseIf e.KeyCode = Keys.Up Then
            slot = gap + 4
        ElseIf e.KeyCode = Keys.Down Then
            slot = gap - 4
        Else
            Exit Sub
        End If
        If Environment.TickCount - lastkey < keydelay Then Exit Sub
        lastkey = Environment.TickCount
        If switchkeys = True Then slot = 2 * gap - slot
        SlideTile(slot)
    End Sub

    ''' <summary>
    ''' The clock stops and the gap shows. A result that beats a row of the top ten (fewer moves, or
    ''' as many in less time) goes in there under the player whose turn it is; the rows below move
    ''' down and the table opens with the row marked. The turn passes to the next named player.
    ''' </summary>
    Private Sub Solved()
        Timer2.Enabled = False
        MyPicArray(16).picRef.Visible = True
        bonus = lblClock.Text
        ReadFile()
        Dim k, m As Integer
        For k = 1 To 10
            If counter < sC(k) Or (counter = sC(k) And bonus < sB(k)) Then
                For m = 10 To k + 1 Step -1
                    sP(m) = sP(m - 1)
                    sB(m) = sB(m - 1)
                    sC(m) = sC(m - 1)
                Next
                sP(k) = PN(turn)
                sB(k) = bonus
                sC(k) = counter
                WriteFile()
                MI31()
                Exit For
            End If
        Next
        For k = 1 To 4
            turn = turn Mod 4 + 1
            If PN(turn) <> "" Then Exit For
        Next
        lblHelp.Text = PN(turn)
    End Sub

    Private Sub mnuKeyDelay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKeyDelay.Click
        ShowPanel = True
        txtKeyDelay.Text = CInt(keydelay)
        Panel5.Visible = True
        Panel5.BringToFront()
    End Sub

    ''' <summary>
    ''' Takes the delay only when it is a whole number; otherwise the old one stays.
    ''' </summary>
    Private Sub btnOK_p5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK_p5.Click
        Dim delay As Integer
        If Integer.TryParse(txtKeyDelay.Text, delay) Then keydelay = delay
        ClosePanel(Panel5)
    End Sub

    Private Sub btnCancel_p5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_p5.Click
        ClosePanel(Panel5)
    End Sub

    ''' <summary>
    ''' Closes Panel2 or Panel5 as the Panel4 buttons close theirs.
    ''' </summary>
    Private Sub ClosePanel(ByVal p As Panel)
        ShowPanel = False
        If platform = "Windows CE" Then HideSIP()
        If sound = True Then SoundPlay1()
        p.SendToBack()
        p.Visible = False
        Focus()
    End Sub

End Class
