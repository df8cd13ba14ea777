''' <summary>
''' Each test starts the program as it starts for a user: settings.ini as it ships (or as the last
''' test left it), no score.txt, Form1 shown under Xvfb; then it drives the menus and controls.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' The folder of the built program, with a trailing separator. The tests read and write
    ''' settings.ini, shipped.ini and score.txt there.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Path.GetDirectoryName(GetType(SamLoyd.Form1).Assembly.Location) & Path.DirectorySeparatorChar

    Private Shared Function Start(Optional ByVal cycle As String = "100", Optional ByVal shipped As Boolean = True) As SamLoyd.Form1
        If shipped Then
            ' The shipped settings are copied with the value under [cycle] replaced; Start("4")
            ' makes a shuffle four slides at most. The replacement only happens if the file has
            ' "100" on the line right after "[cycle]", joined by CR LF.
            File.WriteAllText(Dir & "settings.ini", File.ReadAllText(Dir & "shipped.ini").Replace("[cycle]" & vbCrLf & "100", "[cycle]" & vbCrLf & cycle))
            ' With no score.txt the program starts from an empty table, so a solve always reaches
            ' the top ten.
            File.Delete(Dir & "score.txt")
        End If
        Dim f As New SamLoyd.Form1
        ' Showing the form runs Form1_Load, which reads settings.ini and loads the picture set
        ' before any test step.
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Raises a control's event the way a user's click or key does, through its protected On… method.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        ' GetMethod with NonPublic and Instance also finds protected methods inherited from
        ' Control, such as OnClick and OnKeyDown, so the form's own handlers run as they would for
        ' the user.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' DoEvents dispatches timer ticks such as Timer3's while the test waits. Taking the TickCount
    ''' difference stays correct even if the counter wraps.
    ''' </summary>
    Private Shared Sub Pump(ByVal ms As Integer)
        Dim t As Integer = Environment.TickCount
        Do While Environment.TickCount - t < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Leaves the title, starts a game, then puts the board in order but for tile 16 (the gap) and
    ''' the tile of slot gap, which change places; Grid twice lays the tiles out as nr says.
    ''' </summary>
    Private Shared Function Game(ByVal gap As Integer) As SamLoyd.Form1
        Dim f = Start()
        ' Leaving the title is needed, or SlideTile would refuse every move.
        Raise(f.picScreen, "OnClick", EventArgs.Empty)
        ' The shuffle starts Timer2 and hides tile 16, both of which SlideTile and Solved rely on.
        f.MenuItem34.PerformClick()
        For k = 1 To 16
            f.nr(k) = k
        Next
        ' For Game(15), tile 15 sits in slot 16, so one click on PictureBox15 solves the puzzle.
        f.nr(gap) = 16
        f.nr(16) = gap
        f.MenuItem7.PerformClick()
        f.MenuItem7.PerformClick()
        Return f
    End Function

    Private Shared Function Slot(ByVal k As Integer) As Point
        ' The position of slot k in the no-grid layout: 50-pixel steps from (19, 49). Slot 6, for
        ' example, gives (19+50, 49+50) = (69, 99).
        Return New Point(19 + ((k - 1) Mod 4) * 50, 49 + ((k - 1) \ 4) * 50)
    End Function

    Private Shared Function RedPixels(ByVal image As Bitmap) As Integer
        For x = 0 To image.Width - 1
            For y = 0 To image.Height - 1
                ' Tip numbers are drawn in Brushes.Red, so counting strong red marks shows whether
                ' they are there. The function's name is its running total, which starts at 0.
                If image.GetPixel(x, y).R > 200 Then RedPixels += 1
            Next
        Next
    End Function

    <Fact>
    Public Sub StartReadsSettingsAndLoadsThePictureSet()
        Dim f = Start()
        ' A fresh start shows the title, with the game menus off.
        Assert.True(f.picScreen.Visible)
        Assert.False(f.MenuItem2.Enabled)
        Assert.False(f.PictureBox17.Visible)
        Assert.False(f.MenuItem7.Checked)
        Assert.Equal(Slot(2), f.PictureBox2.Location)
        Assert.True(f.mnuShowInfo.Checked)
        Assert.True(f.MenuItem8.Checked)
        Assert.Equal(Color.Black.ToArgb(), f.BackColor.ToArgb())
        Assert.True(f.MenuItem41.Checked)
        Assert.Equal("colours/blue", f.MenuItem41.Text)
        Assert.Equal("colours/blue", f.lblName.Text)
        Assert.Equal("Sam", f.lblHelp.Text)
        ' The middle of tile 16 shows the plain colour of the colours/blue set.
        Assert.Equal(Color.FromArgb(0, 0, 232).ToArgb(), CType(f.PictureBox16.Image, Bitmap).GetPixel(25, 25).ToArgb())
        ' The board is 200 pixels wide without the grid, 218 with it and 240 in full screen.
        Assert.Equal(200, f.PictureBox17.Width)
        f.Dispose()
        ' With no settings.ini, the defaults and the first picture set found are written and read.
        File.Delete(Dir & "settings.ini")
        ' With settings.ini gone, the defaults apply: a cycle of 100, which sets the progress
        ' bar's maximum, and the name "Player 1".
        f = Start(shipped:=False)
        Assert.True(f.MenuItem41.Checked)
        Assert.Equal(f.MenuItem41.Text, f.lblName.Text)
        Assert.NotNull(f.PictureBox1.Image)
        Assert.Equal(100, f.ProgressBar1.Maximum)
        Assert.Equal("Player 1", f.lblHelp.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TitleNewStartsAGame()
        Dim f = Start()
        Raise(f.picNew, "OnClick", EventArgs.Empty)
        ' The pressed image shows at once; the job waits for Timer3.
        Assert.True(f.pic_nPressed.Visible)
        Pump(500)
        Assert.False(f.pic_nPressed.Visible)
        Assert.False(f.picScreen.Visible)
        Assert.True(f.MenuItem2.Enabled And f.MenuItem3.Enabled)
        Assert.True(f.Timer2.Enabled)
        Assert.False(f.PictureBox16.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TitlePlayShowsTheBoardOfTheColour()
        Dim f = Start()
        ' Clicking the pressed image itself goes through the same handler as the button.
        Raise(f.pic_pPressed, "OnClick", EventArgs.Empty)
        Pump(500)
        Assert.False(f.picScreen.Visible)
        Assert.True(f.MenuItem3.Enabled)
        Assert.True(f.PictureBox17.Visible)
        Assert.False(f.PictureBox18.Visible)
        ' Play leaves the clock off, unlike New.
        Assert.False(f.Timer2.Enabled)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TitleHelpShowsHowToPlay()
        Dim f = Start()
        Dim caption As String = Nothing
        ' MessageBox.Show blocks, so a timer started beforehand closes the box from inside its
        ' modal loop. The newest open form is taken to be the box.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    Dim box As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                    caption = box.Text
                                    box.Close()
                                End Sub
        closer.Start()
        Raise(f.picHelp, "OnClick", EventArgs.Empty)
        Pump(1000)
        Assert.Equal("Help", caption)
        Assert.True(f.picScreen.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TitleExitClosesAndWritesSettings()
        Dim f = Start()
        ' The file is deleted first, so finding it again proves the exit path wrote it.
        File.Delete(Dir & "settings.ini")
        Raise(f.picExit, "OnClick", EventArgs.Empty)
        Pump(500)
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(Dir & "settings.ini"))
    End Sub

    <Fact>
    Public Sub NewGameShufflesSolvablyWithinCycle()
        ' A cycle of 4 caps the shuffle at four slides.
        Dim f = Start("4")
        f.MenuItem34.PerformClick()
        Dim steps, swaps, gap As Integer
        For k = 1 To 16
            Assert.Equal(Slot(k), f.MyPicArray(f.nr(k)).picRef.Location)
            ' steps adds up each non-gap tile's row and column distance from home. Each slide adds
            ' at most 1, so four slides give at most 4.
            If f.nr(k) = 16 Then gap = k Else steps += Math.Abs((k - 1) \ 4 - (f.nr(k) - 1) \ 4) + Math.Abs((k - 1) Mod 4 - (f.nr(k) - 1) Mod 4)
            For m = k + 1 To 16
                ' This counts inversions over all of nr, with tile 16 included.
                If f.nr(m) < f.nr(k) Then swaps += 1
            Next
        Next
        ' Every slide carries one tile one slot and swaps it with the gap.
        Assert.InRange(steps, 0, 4)
        ' Each slide swaps one pair and moves the gap one slot, so the parity of inversions plus
        ' the gap's distance terms never changes. Solved gives 0+1+1=2. One slide up gives 7
        ' inversions, and gap 12 adds 2+1, for 10.
        Assert.Equal((swaps + (4 - (gap - 1) \ 4) + (4 - (gap - 1) Mod 4)) Mod 2, 0)
        Assert.Equal(4, f.ProgressBar1.Maximum)
        Assert.False(f.ProgressBar1.Visible)
        Assert.Equal(0, f.counter)
        Assert.Equal("00:00:00", f.lblClock.Text)
        Assert.True(f.Timer2.Enabled)
        Assert.False(f.PictureBox16.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ClickSlidesOnlyATileBesideTheGap()
        Dim f = Game(5)
        ' Slot 4 sits on the row above slot 5, and slot 7 is two slots away, so neither click
        ' moves.
        Raise(f.PictureBox4, "OnClick", EventArgs.Empty)
        Raise(f.PictureBox7, "OnClick", EventArgs.Empty)
        Assert.Equal(5, Array.IndexOf(f.nr, 16))
        Raise(f.PictureBox6, "OnClick", EventArgs.Empty)
        Assert.Equal(6, Array.IndexOf(f.nr, 16))
        ' Tile 6 now stands where slot 5 lies.
        Assert.Equal(Slot(5), f.PictureBox6.Location)
        Assert.Equal("1", f.lblCounter.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ArrowsSlideTowardsTheGapAndSwitchKeysReverses()
        Dim f = Game(6)
        ' Left slides the tile right of the gap: slot 7 moves into gap 6, so the gap goes to 7. Up
        ' then takes slot 11.
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Left))
        Assert.Equal(7, Array.IndexOf(f.nr, 16))
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Up))
        Assert.Equal(11, Array.IndexOf(f.nr, 16))
        f.MenuItem18.PerformClick()
        Assert.True(f.MenuItem18.Checked)
        ' With keys switched, Up picks slot 2*11-15 = 7, which undoes the first slide.
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Up))
        Assert.Equal(7, Array.IndexOf(f.nr, 16))
        Assert.Equal(Slot(11), f.PictureBox11.Location)
        Assert.Equal(3, f.counter)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub KeyDelayTakesWholeNumbersAndDropsKeysTooClose()
        Dim f = Game(6)
        f.mnuKeyDelay.PerformClick()
        ' The open panel sets ShowPanel, so the key is refused.
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Left))
        Assert.Equal(6, Array.IndexOf(f.nr, 16))
        ' "1.5" fails Integer.TryParse, so the shipped delay of 0 stays.
        f.txtKeyDelay.Text = "1.5"
        f.btnOK_p5.PerformClick()
        Assert.Equal(0, CInt(f.keydelay))
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Left))
        Assert.Equal(7, Array.IndexOf(f.nr, 16))
        f.mnuKeyDelay.PerformClick()
        f.txtKeyDelay.Text = "60000"
        f.btnOK_p5.PerformClick()
        Assert.False(f.Panel5.Visible)
        ' This key comes less than 60000 ms after the last one taken, so it is dropped and the
        ' counter stays at 1.
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Right))
        Assert.Equal(7, Array.IndexOf(f.nr, 16))
        Assert.Equal(1, f.counter)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SolvingEntersTheTopTenAndPassesTheTurn()
        Dim f = Game(15)
        ' Ann holds row 1 with 1 move in 00:00:00. Rows 2 to 10 hold 999 moves.
        Dim rows As String = "Ann" & vbCrLf & "00:00:00" & vbCrLf & "1" & vbCrLf
        For k = 2 To 10
            rows &= "---" & vbCrLf & "--:--:--" & vbCrLf & "999" & vbCrLf
        Next
        File.WriteAllText(Dir & "score.txt", rows)
        f.PN(2) = "Bea"
        ' Slot 16 holds tile 15, so this single slide solves the puzzle.
        Raise(f.PictureBox15, "OnClick", EventArgs.Empty)
        Assert.False(f.Timer2.Enabled)
        Assert.True(f.PictureBox16.Visible)
        ' As many moves in no less time goes below the row it ties with.
        Dim score() As String = File.ReadAllLines(Dir & "score.txt")
        Assert.Equal({"Ann", "00:00:00", "1", "Sam", "00:00:00", "1", "---"}, score.Take(7))
        ' Ten rows of three lines each.
        Assert.Equal(30, score.Length)
        Assert.True(f.Panel3.Visible)
        Assert.Equal(2, CInt(f.nP))
        Assert.Equal("Bea", f.lblHelp.Text)
        ' The turn passes from Sam (player 1) to Bea, the next player with a name.
        Assert.Equal(2, CInt(f.turn))
        f.Dispose()
        ' A player with no name solves too: the row goes in with an empty name.
        f = Game(15)
        f.PN(1) = ""
        Raise(f.PictureBox15, "OnClick", EventArgs.Empty)
        Assert.Equal("", File.ReadAllLines(Dir & "score.txt")(0))
        Assert.True(f.Panel3.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub HighScoreTableOpensAndCloses()
        Dim f = Start()
        f.MenuItem31.PerformClick()
        Assert.True(f.Panel3.Visible)
        ' The menu is taken away while the table is open and given back on OK.
        Assert.Null(f.Menu)
        ' A heading line plus ten rows; the last one is still a placeholder.
        Assert.Equal(11, f.txtHighScore.Lines.Length)
        Assert.Equal("10 - --- - --:--:-- - 999", f.txtHighScore.Lines(10))
        f.btnOK_p3.PerformClick()
        Assert.False(f.Panel3.Visible)
        Assert.Same(f.MainMenu1, f.Menu)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ImagesLoadsAChosenSetAndRecentBringsBackTheOld()
        Dim f = Start()
        f.MenuItem36.PerformClick()
        Assert.True(f.Panel4.Visible)
        Assert.Contains("greys", f.ListBox1.Items.Cast(Of String))
        f.ListBox1.SelectedItem = "colours"
        f.ListBox2.SelectedItem = "green"
        ' Choosing a folder and a picture shows a preview before OK.
        Assert.NotNull(f.PictureBox_P4.Image)
        f.btnOK_p4.PerformClick()
        ' fp names the set as folder/picture.
        Assert.Equal("colours/green", f.fp)
        ' A new set goes into the next recent slot, which is checked alone.
        Assert.Equal("colours/green", f.MenuItem42.Text)
        Assert.True(f.MenuItem42.Checked And Not f.MenuItem41.Checked)
        Assert.Equal(Color.FromArgb(0, 52, 0).ToArgb(), CType(f.PictureBox1.Image, Bitmap).GetPixel(1, 1).ToArgb())
        f.cmuImages.PerformClick()
        f.ListBox1.SelectedItem = "greys"
        f.ListBox2.SelectedItem = "grey"
        ' Cancel leaves the set that was loaded.
        f.btnCancel_p4.PerformClick()
        Assert.Equal("colours/green", f.fp)
        ' A recent item loads its set again.
        f.MenuItem41.PerformClick()
        Assert.Equal("colours/blue", f.lblName.Text)
        Assert.True(f.MenuItem41.Checked And Not f.MenuItem42.Checked)
        ' OK with nothing picked keeps the set, not the one picked before Cancel.
        f.MenuItem36.PerformClick()
        f.btnOK_p4.PerformClick()
        Assert.Equal("colours/blue", f.fp)
        ' Once all ten recent slots are full, the next set goes into slot 1, checked and kept.
        For k = 1 To 8
            f.MenuItem36.PerformClick()
            f.ListBox1.SelectedItem = "greys"
            f.ListBox2.SelectedItem = "grey"
            f.btnOK_p4.PerformClick()
        Next
        Assert.True(f.MenuItem41.Checked And f.MenuItem41.Text = "greys/grey")
        Assert.Equal(41, CInt(f.imgchk))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub GridSwitchesLayoutAndBoard()
        Dim f = Start()
        f.MenuItem7.PerformClick()
        Assert.True(f.cmuShowGrid.Checked)
        ' With the grid on, tiles stand at grid positions; slot 2 is at (66, 40).
        Assert.Equal(New Point(66, 40), f.PictureBox2.Location)
        Assert.Equal(218, f.PictureBox17.Width)
        ' The shortcut menu item and the main menu item show one setting.
        f.cmuShowGrid.PerformClick()
        Assert.False(f.MenuItem7.Checked)
        Assert.Equal(Slot(2), f.PictureBox2.Location)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub InfoHidesAndShowsTheLabels()
        Dim f = Start()
        f.mnuShowInfo.PerformClick()
        ' All four labels hide together.
        Assert.False(f.lblClock.Visible Or f.lblCounter.Visible Or f.lblName.Visible Or f.lblHelp.Visible)
        f.cmuShowInfo.PerformClick()
        Assert.True(f.lblName.Visible And f.mnuShowInfo.Checked)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ColourTurnsWhiteAndBlack()
        Dim f = Start()
        f.MenuItem9.PerformClick()
        Assert.Equal(Color.White.ToArgb(), f.BackColor.ToArgb())
        ' On white, the labels turn black.
        Assert.Equal(Color.Black.ToArgb(), f.lblClock.ForeColor.ToArgb())
        Assert.True(f.cmuColorWhite.Checked And Not f.MenuItem8.Checked)
        f.cmuColorBlack.PerformClick()
        Assert.Equal(Color.Black.ToArgb(), f.BackColor.ToArgb())
        Assert.True(f.MenuItem8.Checked)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SoundTurnsOffAndOnAndPlays()
        Dim f = Start()
        f.MenuItem5.PerformClick()
        Assert.False(f.cmuSound.Checked)
        f.cmuSound.PerformClick()
        Assert.True(f.MenuItem5.Checked)
        ' With sound on, closing the table plays a sound; the test checks that the panel still
        ' closes.
        f.MenuItem31.PerformClick()
        f.btnOK_p3.PerformClick()
        Pump(300)
        Assert.False(f.Panel3.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TipsDrawEachTileNumber()
        Dim f = Start()
        ' The shipped tiles have no strong red until tips draw the numbers.
        Assert.Equal(0, RedPixels(f.PictureBox1.Image))
        f.MenuItem33.PerformClick()
        Assert.True(f.cmuTips.Checked)
        Assert.InRange(RedPixels(f.PictureBox1.Image), 1, 500)
        f.cmuTips.PerformClick()
        Assert.False(f.MenuItem33.Checked)
        Assert.Equal(0, RedPixels(f.PictureBox1.Image))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PlayersAreEditedWithCutCopyPaste()
        Dim f = Start()
        f.MenuItem38.PerformClick()
        Assert.True(f.Panel2.Visible)
        Assert.Equal("Sam", f.txtPN1.Text)
        ' The box never gets real focus, so GotFocus is raised by hand. The edit menu acts on the
        ' box that got it last.
        Raise(f.txtPN1, "OnGotFocus", EventArgs.Empty)
        ' This selects "am" in "Sam"; cut leaves "S", and the paste puts "am" into the empty
        ' txtPN3.
        f.txtPN1.Select(1, 2)
        f.mnuCut.PerformClick()
        Assert.Equal("S", f.txtPN1.Text)
        Raise(f.txtPN3, "OnGotFocus", EventArgs.Empty)
        f.mnuPaste.PerformClick()
        Assert.Equal("am", f.txtPN3.Text)
        f.btnOK_p2.PerformClick()
        Assert.Equal("am", f.PN(3))
        ' It is player 1's turn, so the label shows the new first name.
        Assert.Equal("S", f.lblHelp.Text)
        f.MenuItem38.PerformClick()
        f.txtPN2.Text = "Bea"
        Raise(f.txtPN2, "OnGotFocus", EventArgs.Empty)
        f.txtPN2.Select(0, 1)
        f.mnuCut.PerformClick()
        Assert.Equal("ea", f.txtPN2.Text)
        ' Cancel drops the edit, so PN(2) stays as shipped.
        f.btnCancel_p2.PerformClick()
        Assert.Equal("", f.PN(2))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub FullScreenAndBack()
        Dim f = Game(6)
        f.mnuFullScreen.PerformClick()
        Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
        ' Slot 2 becomes a 60-pixel square at (60, 49).
        Assert.Equal(New Rectangle(60, 49, 60, 60), f.PictureBox2.Bounds)
        Assert.Equal(240, f.PictureBox17.Width)
        Raise(f.PictureBox7, "OnClick", EventArgs.Empty)
        ' Tile 7 slides into gap slot 6, at (60, 109) in full-screen positions.
        Assert.Equal(New Point(60, 109), f.PictureBox7.Location)
        f.mnuFullScreen.PerformClick()
        Assert.False(f.mnuFullScreen.Checked)
        Assert.Equal(New Size(240, 294), f.ClientSize)
        ' Back in the window, the tiles return to 50-pixel no-grid positions, and tile 7 stays in
        ' slot 6.
        Assert.Equal(New Rectangle(69, 49, 50, 50), f.PictureBox2.Bounds)
        Assert.Equal(Slot(6), f.PictureBox7.Location)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenOnCloseAndReadBack()
        Dim f = Start()
        f.MenuItem36.PerformClick()
        f.ListBox1.SelectedItem = "greys"
        f.ListBox2.SelectedItem = "grey"
        ' The new set takes recent slot 42, and colours/blue stays in 41.
        f.btnOK_p4.PerformClick()
        f.MenuItem7.PerformClick()
        f.mnuShowInfo.PerformClick()
        f.MenuItem5.PerformClick()
        f.MenuItem18.PerformClick()
        f.MenuItem9.PerformClick()
        f.MenuItem33.PerformClick()
        f.MenuItem38.PerformClick()
        f.txtPN2.Text = "Bea"
        f.btnOK_p2.PerformClick()
        f.cmuExit.PerformClick()
        Assert.True(f.IsDisposed)
        ' The restart reads the settings.ini written on exit instead of the shipped copy.
        f = Start(shipped:=False)
        Assert.Equal("greys/grey", f.lblName.Text)
        Assert.True(f.MenuItem42.Checked)
        Assert.Equal("colours/blue", f.MenuItem41.Text)
        Assert.True(f.MenuItem7.Checked)
        Assert.False(f.lblClock.Visible)
        Assert.False(f.cmuSound.Checked)
        Assert.True(f.MenuItem18.Checked)
        Assert.True(f.MenuItem9.Checked)
        Assert.True(f.cmuTips.Checked)
        Assert.Equal("Bea", f.PN(2))
        f.Dispose()
    End Sub

End Class
