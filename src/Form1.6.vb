' Loads and saves the program's settings in settings.ini, and provides cut, copy and paste among
' four player-name boxes. The file alternates header lines and value lines, and the reader takes
' values by position, not by header. So ReadSettingsFile, WriteSettingsFile and the default list
' written on the first run must keep the same order; adding a setting means changing all three.
' Cut, copy and paste act on the box whose number is in mem, and they pass text through mstr
' rather than the system clipboard.
Imports System.Text
Imports Microsoft.WindowsCE.Forms


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mem holds "1" to "4", set by the focus handlers below. mstr is the buffer for cut, copy and
    ''' paste.
    ''' </summary>
    Public mem, mstr
    ''' <summary>
    ''' Read from the file as text. WriteSettingsFile replaces a value that is not above zero with
    ''' 100.
    ''' </summary>
    Public cycle
    Public ce

    Public tips
    Public turn
    ''' <summary>
    ''' Player names are read and written at indices 1 through 4.
    ''' </summary>
    Public PN()
    Public Structure MenuStructure
        Dim Item As MenuItem
    End Structure
#Region " global "
    ''' <summary>
    ''' The Flags attribute lets values be combined, for example Async Or Loop gives &amp;H9.
    ''' </summary>
    <Flags()> Public Enum SoundFlags
        Sync = &H0
        Async = &H1
        NoDefault = &H2
        Memory = &H4
        [Loop] = &H8
        NoStop = &H10
    End Enum
    Public Structure PicStructure
        Dim picRef As PictureBox
    End Structure
    Public Structure xyBoardStructure
        Dim picX As Integer
        Dim picY As Integer
    End Structure
#End Region

#Region " read write ini "
    Private Sub ReadSettingsFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sPath As String = String.Empty

        Dim fileEncoding As Encoding = Encoding.Default

        sPath = AppDir() & "settings.ini"
        ' On the first run the file is written with the default settings and the first picture set
        ' found, so every read below finds its value.
        If Not System.IO.File.Exists(sPath) Then
            ' Takes the first folder under png, then the first folder inside it, and stores the
            ' pair with "/", as in "theme/set". If either folder list is empty, the index throws.
            Dim theme As String = System.IO.Directory.GetDirectories(AppDir() & "png")(0)
            Dim first As String = System.IO.Path.GetFileName(theme) & "/" & System.IO.Path.GetFileName(System.IO.Directory.GetDirectories(theme)(0))
            ' After [theme], the first slot holds that set and the other nine "-" lines mark empty
            ' slots, which matches the ten reads in the loop below.
            System.IO.File.WriteAllLines(sPath, New String() {"[image]", first, "[menu]", "1", "[theme]", first, "-", "-", "-", "-", "-", "-", "-", "-", "-", _
                "[grid]", "0", "[info]", "1", "[sound]", "on", "[keys]", "0", "[colour]", "black", "[cycle]", "100", "[tips]", "0", "[turn]", "1", _
                "[Player1]", "Player 1", "[Player2]", "", "[Player3]", "", "[Player4]", ""}, fileEncoding)
        End If

        Dim sr As New System.IO.StreamReader(New System.IO.FileStream(sPath, System.IO.FileMode.Open), fileEncoding)
        Dim s, s1, switched, colour

        With sr

            ' Each setting takes two reads: the first skips the header and the second keeps the
            ' value.
            s = .ReadLine
            s = .ReadLine

            ' Normalises the stored separators to slash for the current platform.
            If platform = "Windows CE" Then
                s = Replace(s, "\", slash)
            Else
                s = Replace(s, "/", slash)
            End If
            fp = s

            imgchk = .ReadLine 'forside
            imgchk = .ReadLine
            ' The file stores an offset from 40, because theme slot i lives at MenuArray(i + 40).
            ' A stored 1 checks item 41, and WriteSettingsFile subtracts 40 again.
            imgchk += 40 'file menu position
            UncheckImageMenuItems()
            s1 = .ReadLine
            For i = 1 To 10 Step 1 'maxTheme
                s1 = .ReadLine
                If platform = "Windows CE" Then
                    s1 = Replace(s1, "\", slash)
                Else
                    s1 = Replace(s1, "/", slash)
                End If
                ' A "-" slot leaves its menu item and folder entry untouched.
                If Not s1 = "-" Then
                    MenuArray(i + 40).Item.Enabled = True
                    MenuArray(i + 40).Item.Text = s1
                    folder(i) = s1
                End If
            Next
            MenuArray(imgchk).Item.Checked = True
            '
            showgrid = .ReadLine 'forside
            showgrid = .ReadLine
            ' showgrid is set to the opposite of the stored value before MenuItem7_Click runs. A
            ' value other than "0" or "1" leaves the raw text in showgrid and calls nothing.
            If showgrid = "1" Then
                showgrid = False
                Call MenuItem7_Click(Me, e)
            ElseIf showgrid = "0" Then
                showgrid = True
                Call MenuItem7_Click(Me, e)
            End If
            'forside
            ShowInfo = .ReadLine
            ShowInfo = .ReadLine
            ' Same pattern as the grid setting: ShowInfo is set opposite to the stored value
            ' before the handler runs.
            If ShowInfo = "1" Then
                ShowInfo = False
                Call mnuShowInfo_Click(Me, e)
            ElseIf ShowInfo = "0" Then
                ShowInfo = True
                Call mnuShowInfo_Click(Me, e)
            End If
            'forside
            s1 = .ReadLine
            s1 = .ReadLine
            If s1 = "on" Then
                MenuItem5.Checked = True
                cmuSound.Checked = True
                sound = True
            ElseIf s1 = "off" Then
                MenuItem5.Checked = False
                cmuSound.Checked = False
                sound = False
            End If

            switched = .ReadLine
            switched = .ReadLine
            ' Only "1" calls the keys handler; "0" leaves the current state as it is.
            If switched = "1" Then
                Call MenuItem18_Click(Me, e)
            End If

            colour = .ReadLine
            colour = .ReadLine
            If colour = "black" Then
                Call MenuItem8_Click(Me, e)
            ElseIf colour = "white" Then
                Call MenuItem9_Click(Me, e)
            End If
            cycle = .ReadLine
            cycle = .ReadLine
            ' ce is half the cycle length, so a cycle of 100 gives 50. The text read from the file
            ' is coerced to a number here.
            ce = cycle / 2
            ProgressBar1.Maximum = cycle

            tips = .ReadLine
            tips = .ReadLine

            turn = .ReadLine
            turn = .ReadLine

            PN(1) = .ReadLine
            PN(1) = .ReadLine

            PN(2) = .ReadLine
            PN(2) = .ReadLine

            PN(3) = .ReadLine
            PN(3) = .ReadLine

            PN(4) = .ReadLine
            PN(4) = .ReadLine
            ' The tips handler runs only after every value has been read.
            If tips = "1" Then Call MenuItem33_Click(Me, e)
            .Close()

        End With
        ' Runs after the reader is closed, with the picture path read from the first setting.
        Call ReadFiles(fp)

    End Sub
    Private Sub WriteSettingsFile()

        Dim sPath As String = String.Empty

        Dim fileEncoding As Encoding = Encoding.Default

        sPath = AppDir() & "settings.ini"
        ' If the file is missing it is created first, because opening with FileMode.Truncate
        ' requires an existing file.
        If Not System.IO.File.Exists(sPath) Then
            Dim fs As System.IO.FileStream = System.IO.File.Create(sPath)
            fs.Close()
            WriteEmptyFile()
        End If

        Dim sw As New System.IO.StreamWriter(New System.IO.FileStream(sPath, System.IO.FileMode.Truncate), fileEncoding)
        With sw
            .WriteLine("[image]")
            .WriteLine(fp)

            .WriteLine("[menu]")
            .WriteLine(imgchk - 40)

            .WriteLine("[theme]")
            ' Always writes ten lines, with "-" for empty slots, because the reader expects
            ' exactly ten after [theme].
            For i = 1 To 10
                If Not folder(i) = "" Then
                    .WriteLine(folder(i))
                Else
                    .WriteLine("-")
                End If
            Next
            .WriteLine("[grid]")
            If showgrid = True Then
                .WriteLine("1")
            ElseIf showgrid = False Then
                .WriteLine("0")
            End If

            .WriteLine("[info]")
            If ShowInfo = True Then
                .WriteLine("1")
            ElseIf ShowInfo = False Then
                .WriteLine("0")
            End If

            ' Every branch writes a header line and a value line, so the reader's fixed positions
            ' stay in step.
            If MenuItem5.Checked = True Then
                .WriteLine("[sound]")
                .WriteLine("on")
            ElseIf MenuItem5.Checked = False Then
                .WriteLine("[sound]")
                .WriteLine("off")
            End If

            If switchkeys = True Then
                .WriteLine("[keys]")
                .WriteLine("1")
            ElseIf switchkeys = False Then
                .WriteLine("[keys]")
                .WriteLine("0")
            End If

            If MenuItem8.Checked Then
                .WriteLine("[colour]")
                .WriteLine("black")
            ElseIf MenuItem9.Checked Then
                .WriteLine("[colour]")
                .WriteLine("white")
            End If

            ' Gives the same default as the first-run file.
            If Not cycle > 0 Then cycle = 100

            .WriteLine("[cycle]")
            .WriteLine(cycle)

            If MenuItem33.Checked = True Then
                .WriteLine("[tips]")
                .WriteLine("1")
            ElseIf MenuItem33.Checked = False Then
                .WriteLine("[tips]")
                .WriteLine("0")
            End If

            .WriteLine("[turn]")
            ' turn is written back unchanged from the value read at start-up.
            .WriteLine(turn)

            .WriteLine("[Player1]")
            .WriteLine(PN(1))

            .WriteLine("[Player2]")
            .WriteLine(PN(2))

            .WriteLine("[Player3]")
            .WriteLine(PN(3))

            .WriteLine("[Player4]")
            .WriteLine(PN(4))

            .Close()

        End With

    End Sub
#End Region
#Region " Edit menu "
    ''' <summary>
    ''' The selected text leaves the box; for "abcde" with "bc" selected in box 1, ln1 is "a", ln2 is
    ''' 5 - (1 + 2) = 2, and the box becomes "ade".
    ''' </summary>
    Private Sub mnuCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        Dim mstr2, mstr1, ln1, ln2
        ' Box 1 is rebuilt by joining the text before and after the selection. Boxes 2 to 4 clear
        ' SelectedText instead. Either way the cut text ends up in mstr.
        If mem = "1" Then

            mstr = txtPN1.SelectedText

            ln1 = Mid(txtPN1.Text, 1, txtPN1.SelectionStart)
            ln2 = Len(txtPN1.Text) - (Len(ln1) + Len(txtPN1.SelectedText))
            mstr2 = Microsoft.VisualBasic.Right(txtPN1.Text, ln2)
            mstr1 = ln1 & mstr2
            txtPN1.Text = mstr1

        ElseIf mem = "2" Then
            mstr = txtPN2.SelectedText
            txtPN2.SelectedText = ""
        ElseIf mem = "3" Then
            mstr = txtPN3.SelectedText
            txtPN3.SelectedText = ""
        ElseIf mem = "4" Then
            mstr = txtPN4.SelectedText
            txtPN4.SelectedText = ""
        End If
    End Sub
    ''' <summary>
    ''' Copy only fills mstr. If no box has had focus, mem matches no case and nothing happens.
    ''' </summary>
    Private Sub mnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        If mem = "1" Then
            mstr = txtPN1.SelectedText
        ElseIf mem = "2" Then
            mstr = txtPN2.SelectedText
        ElseIf mem = "3" Then
            mstr = txtPN3.SelectedText
        ElseIf mem = "4" Then
            mstr = txtPN4.SelectedText
        End If
    End Sub
    ''' <summary>
    ''' Paste replaces the box's whole text rather than inserting at the caret, so a box holding
    ''' "abc" with mstr "x" becomes "x".
    ''' </summary>
    Private Sub mnuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        If mem = "1" Then
            txtPN1.Text = mstr
        ElseIf mem = "2" Then
            txtPN2.Text = mstr
        ElseIf mem = "3" Then
            txtPN3.Text = mstr
        ElseIf mem = "4" Then
            txtPN4.Text = mstr
        End If
    End Sub
#End Region
#Region " text boxes "
    ''' <summary>
    ''' Each focus handler records which box the Edit menu acts on.
    ''' </summary>
    Private Sub txtPN1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPN1.GotFocus
        mem = "1"
    End Sub
    Private Sub txtPN2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPN2.GotFocus
        mem = "2"
    End Sub
    Private Sub txtPN3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPN3.GotFocus
        mem = "3"
    End Sub
    Private Sub txtPN4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPN4.GotFocus
        mem = "4"
    End Sub
#End Region

End Class

''' <summary>
''' Adds no members to InputPanel.
''' </summary>
Public Class ipanel
    Inherits Microsoft.WindowsCE.Forms.InputPanel
End Class

Public Class RandomProportional : Inherits System.Random
    ''' <summary>
    ''' Returns the square root of a uniform sample in [0, 1), which pushes results toward 1. A draw
    ''' below 0.5 needs a base sample below 0.25, so it happens a quarter of the time.
    ''' </summary>
    Protected Overrides Function Sample() As Double
        Return Math.Sqrt(MyBase.Sample)
    End Function
End Class
