' Drives three dialogs on the form: a panel built in code for choosing a theme and folder under
' the png directory, the high-score panel, and the score file behind it. ShowPanel4 fills the
' first list with theme folders, picking a theme fills the second list with its subfolders, and
' picking a subfolder previews that folder's board.png. OK commits the choice to fp, passes it to
' ReadFiles and records the path in a ten-slot history mirrored in menu items 41 to 50. The score
' table lives in score.txt as ten three-line entries, loaded into sP, sB and sC by ReadFile and
' saved from them by WriteFile. ShowPanel is True while a panel is open, and the menu is removed
' and restored around each panel.
Option Explicit On

Imports System
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.Media
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsCE.Forms

Partial Public Class Form1
Inherits System.Windows.Forms.Form

#Region " private variables "
''' <summary>
''' Loop variable for the history reset in btnOK_p4_Click, kept as a form field rather than a local.
''' </summary>
Public j
''' <summary>
''' counter and bonus hold the current game's values; MI31 marks the score row whose third and
''' second lines equal them.
''' </summary>
Public counter
Public bonus
''' <summary>
''' Set True while Panel4 or Panel3 is open, and False once OK or Cancel closes it.
''' </summary>
Public ShowPanel
''' <summary>
''' fp is the committed image folder relative to png, tfp the choice pending in Panel4 (empty until
''' a folder is picked), imgchk the MenuArray index of the checked history item, and nP the
''' high-score row to mark.
''' </summary>
Public dir1, dir2, slash, fp, tfp, imgchk, nP As Object
''' <summary>
''' Indexed 1 to 10 only, so each must hold at least 11 elements; sP, sB and sC are the three lines
''' of each score entry, and folder is the path history.
''' </summary>
Public sP(), sB(), sC(), folder() As Object
''' <summary>
''' Slots 41 to 50 are the menu items that mirror folder(1) to folder(10).
''' </summary>
Public MenuArray() As MenuStructure
#End Region


Public Function ShowPanel4()
    ShowPanel = True
    ' The panel of the last opening goes with its controls, and nothing is picked yet.
    If Not Panel4 Is Nothing Then Panel4.Dispose()
    tfp = ""
    ' Every opening builds a fresh panel and fresh controls; because the list and button fields
    ' carry Handles clauses, assigning new instances to these WithEvents fields rewires their
    ' event handlers.
    Panel4 = New System.Windows.Forms.Panel
    Me.btnCancel_p4 = New System.Windows.Forms.Button
    Me.btnOK_p4 = New System.Windows.Forms.Button
    Me.Label_p4 = New System.Windows.Forms.Label
    Me.Label2_p4 = New System.Windows.Forms.Label
    Me.PictureBox_P4 = New System.Windows.Forms.PictureBox()
    Me.Panel4.Controls.Add(Me.btnOK_p4)
    Me.Panel4.Controls.Add(Me.btnCancel_p4)
    Me.Panel4.Controls.Add(Me.Label_p4)
    Me.Panel4.Controls.Add(Me.Label2_p4)
    Me.Panel4.Controls.Add(Me.PictureBox_P4)

    Me.Panel4.Size = New System.Drawing.Size(240, 280)
    Me.Panel4.Visible = False
    Me.Label_p4.Location = New System.Drawing.Point(16, 140)
    Me.Label_p4.Size = New System.Drawing.Size(200, 16)
    Me.Label_p4.Text = fp
    Me.Label2_p4.Location = New System.Drawing.Point(16, 10)
    Me.Label2_p4.Size = New System.Drawing.Size(200, 16)
    Me.Label2_p4.Text = "Select theme && folder from lists:"
    Me.Label2_p4.Visible = True
    Me.btnOK_p4.Location = New System.Drawing.Point(16, 160)
    Me.btnOK_p4.Size = New System.Drawing.Size(64, 24)
    Me.btnOK_p4.Text = "OK"
    Me.btnCancel_p4.Location = New System.Drawing.Point(150, 160)
    Me.btnCancel_p4.Size = New System.Drawing.Size(64, 24)
    Me.btnCancel_p4.Text = "Cancel"
    Me.ListBox1 = New System.Windows.Forms.ListBox
    Me.ListBox1.Location = New System.Drawing.Point(16, 30)
    Me.ListBox1.Size = New System.Drawing.Size(100, 110)
    Me.ListBox1.Visible = True
    Me.Panel4.Controls.Add(Me.ListBox1)
    Me.ListBox2 = New System.Windows.Forms.ListBox
    Me.ListBox2.Location = New System.Drawing.Point(116, 30)
    Me.ListBox2.Size = New System.Drawing.Size(100, 110)
    Me.ListBox2.Visible = True
    Me.Panel4.Controls.Add(Me.ListBox2)
    Me.PictureBox_P4.Location = New System.Drawing.Point(78, 190)
    Me.PictureBox_P4.Size = New System.Drawing.Size(75, 75)
    Me.PictureBox_P4.SizeMode = PictureBoxSizeMode.StretchImage
    Me.PictureBox_P4.BringToFront()
    Me.PictureBox_P4.Visible = True
    ListBox1.Items.Clear()
    ListBox2.Items.Clear()
    ' Only the last path segment is listed: for an entry ending in "/png/classic", InStrRev finds
    ' the final "/" and Mid returns "classic"; an entry with no "/" is listed whole, since
    ' InStrRev gives 0.
    Dim folder() As String = Directory.GetDirectories(AppDir() + "/png/")
    Dim entry, value As String
    For Each entry In folder
        value = Mid(entry, InStrRev(entry, "/") + 1)
        ListBox1.Items.Add(value)
    Next
    Me.Controls.Add(Me.Panel4)

    Label_p4.Text = fp
    btnOK_p4.BackColor = Color.White
    btnCancel_p4.BackColor = Color.White
    Label_p4.BackColor = Color.White
    Label2_p4.BackColor = Color.White
    btnOK_p4.ForeColor = Color.Black
    btnCancel_p4.ForeColor = Color.Black
    Label_p4.ForeColor = Color.Black
    Label2_p4.ForeColor = Color.Black
    ListBox1.BackColor = Color.White()
    ListBox1.ForeColor = Color.Black()
    ListBox2.BackColor = Color.White()
    ListBox2.ForeColor = Color.Black()
    Panel4.ForeColor = Color.White()
    Panel4.Visible = True
    Panel4.BringToFront()

    ' The menu stays removed until OK or Cancel calls AddMenu.
    RemoveMenu()
    ContextMenu = Nothing
End Function


Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    ' Clearing the second list first means a new theme never shows folders from the previous one,
    ' while tfp keeps its old value until a folder is picked in ListBox2.
    ListBox2.Items.Clear()
    Label_p4.Text = ListBox1.SelectedItem
    dir1 = ListBox1.SelectedItem
    Dim folder2() As String = Directory.GetDirectories(AppDir() + "/png/" & dir1 & "/")
    Dim entry, value As String
    For Each entry In folder2
        value = Mid(entry, InStrRev(entry, "/") + 1)
        ListBox2.Items.Add(value)
    Next
    Panel4.Refresh()
End Sub


Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
    Label_p4.Text = ListBox1.SelectedItem & "/" & ListBox2.SelectedItem
    dir2 = ListBox2.SelectedItem
    tfp = dir1 & "/" & dir2
    ' A missing or unreadable board.png makes the Bitmap constructor throw; the preview is then
    ' hidden but tfp stays set, so OK still accepts the folder.
    Try
        PictureBox_P4.Visible = True
        ReadFile_P4(tfp)
    Catch
        PictureBox_P4.Visible = False
    End Try
    Panel4.Refresh()
End Sub

Private Sub ReadFile_P4(ByVal tfp As String)
    ' The new bitmap is created before the old image is disposed, so a failed load leaves the
    ' previous preview in place.
    Dim p As New Bitmap(AppDir() + "/png/" + tfp + "/board.png")
    If Not PictureBox_P4.Image Is Nothing Then PictureBox_P4.Image.Dispose()
    PictureBox_P4.Image = p
End Sub

Private Sub btnOK_p4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK_p4.Click
    ShowPanel = False
    If platform = "Windows CE" Then HideSIP()
    ' With nothing picked in ListBox2, tfp is empty and the previous fp is kept.
    If tfp <> "" Then fp = tfp
    ' On Windows CE backslashes are replaced by the value in slash, and elsewhere forward slashes
    ' are replaced.
    If platform = "Windows CE" Then
        fp = Replace(fp, "\", slash, 1, -1, CompareMethod.Binary)
    Else
        fp = Replace(fp, "/", slash, 1, -1, CompareMethod.Binary)
    End If
    ' A path longer than 18 characters gets the wide label at x=18 and a shorter one the narrow
    ' label at x=96; a length of exactly 18 leaves the label where it was.
    If Len(fp) > 18 Then
        lblName.Left = 18
        lblName.Width = 200
    ElseIf Len(fp) < 18 Then
        lblName.Left = 96
        lblName.Width = 128
    End If
    If sound = True Then SoundPlay1()
    Panel4.SendToBack()
    Panel4.Visible = False
    AddMenu()
    ContextMenu = Nothing
    Focus()
    ' ReadFiles receives the normalized fp before the history below is updated.
    ReadFiles(fp)
    UncheckImageMenuItems()
    ' The path goes into the first empty slot, with menu item i+40 enabled, titled and checked.
    ' For example, with slots 1 to 3 filled it lands in slot 4 and imgchk becomes 44. No check is
    ' made for a path already in the list.
    For i = 1 To 10
        If folder(i) = "" Then
            folder(i) = fp
            MenuArray(i + 40).Item.Enabled = True
            MenuArray(i + 40).Item.Text = fp
            MenuArray(i + 40).Item.Checked = True
            imgchk = i + 40
            Exit For
        ElseIf (i = 10) And (folder(10) <> "") Then
            For j = 1 To 10
                folder(j) = ""
                MenuArray(j + 40).Item.Enabled = False
                MenuArray(j + 40).Item.Text = ""
                MenuArray(j + 40).Item.Checked = False
            Next
            For j = 1 To 10
                If folder(j) = "" Then
                    folder(j) = fp
                    MenuArray(j + 40).Item.Enabled = True
                    MenuArray(j + 40).Item.Text = fp
                    MenuArray(j + 40).Item.Checked = True
                    imgchk = j + 40
                    Exit For
                End If
            Next
        End If
    Next i
End Sub

Private Sub btnCancel_p4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_p4.Click
    ' Cancel repeats OK's closing steps but leaves fp and the history untouched.
    ShowPanel = False
    If platform = "Windows CE" Then HideSIP()
    If sound = True Then SoundPlay1()
    Panel4.SendToBack()
    Panel4.Visible = False
    AddMenu()
    ContextMenu = Nothing
    Focus()
End Sub

Private Sub MI31()
    ShowPanel = True
    ' ReadFile refreshes sP, sB and sC from score.txt before the table is built.
    ReadFile()
    txtHighScore.Text = ""
    ' Ranks 1 to 9 get a leading zero so all ten rows show two-digit ranks.
    For i = 1 To 9
        txtHighScore.Text = txtHighScore.Text & vbCrLf & "0" & i & " - " & sP(i) & " - " & sB(i) & " - " & sC(i)
    Next i
    txtHighScore.Text = txtHighScore.Text & vbCrLf & "10 - " & sP(10) & " - " & sB(10) & " - " & sC(10)
    ' The table uses lblClock's colours swapped, while the labels and panel use them unswapped.
    txtHighScore.BackColor = lblClock.ForeColor
    txtHighScore.ForeColor = lblClock.BackColor
    Label7.BackColor = lblClock.BackColor
    Label7.ForeColor = lblClock.ForeColor
    Panel3.BackColor = lblClock.BackColor
    btnOK_p3.BackColor = Color.Gray
    Label5.ForeColor = lblClock.ForeColor
    Label5.BackColor = lblClock.BackColor
    Label8.ForeColor = lblClock.ForeColor
    Label8.BackColor = lblClock.BackColor
    If sound = True Then SoundPlay4()
    Label5.Visible = False
    Label8.Visible = False
    ' The last row whose second and third values equal bonus and counter wins; nP is assigned only
    ' where a row matches.
    For i = 1 To 10
        If sC(i) = counter And sB(i) = bonus Then nP = i
    Next i
    If (nP >= 1) And (nP <= 10) Then
        If platform = "Windows CE" Then
            ' Rows are 14 pixels apart starting at y=50, so nP=3 puts both markers at 50+2*14=78.
            Label5.Top = 50 + ((nP - 1) * 14)
            Label5.Visible = True
            Label8.Top = 50 + ((nP - 1) * 14)
            Label8.Visible = True
        Else
            Dim workingScreen As Rectangle = Screen.PrimaryScreen.WorkingArea
            ' On the desktop the spacing depends on the working-area width; for widths other than
            ' 800 or 1024 the markers stay hidden.
            If workingScreen.Width = 800 Then
                Label5.Top = 48 + ((nP - 1) * 13)
                Label5.Visible = True
                Label8.Top = 48 + ((nP - 1) * 13)
                Label8.Visible = True
            ElseIf workingScreen.Width = 1024 Then
                Label5.Top = 50 + ((nP - 1) * 16)
                Label5.Visible = True
                Label8.Top = 50 + ((nP - 1) * 16)
                Label8.Visible = True
            End If
        End If
    End If
    Panel3.Visible = True
    Panel3.BringToFront()
    RemoveMenu()
End Sub

Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
    MI31()
End Sub

#Region " object panel3 "

Private Sub btnOK_p3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK_p3.Click
    ShowPanel = False
    If sound = True Then SoundPlay1()
    Panel3.SendToBack()
    Panel3.Visible = False
    AddMenu()
    Focus()

End Sub

Private Sub ReadFile()
    Dim fileEncoding As System.Text.Encoding
    Dim sr As System.IO.StreamReader
    Dim fp As String = String.Empty
    fileEncoding = Encoding.Default
    fp = AppDir() + "score.txt"
    ' WriteEmptyFile opens with FileMode.Truncate, which needs an existing file, so the empty file
    ' is created and its handle closed first.
    If Not File.Exists(fp) Then
        File.Create(fp).Close()
        WriteEmptyFile()
    End If
    sr = New System.IO.StreamReader _
        (New System.IO.FileStream(fp, IO.FileMode.Open), fileEncoding)
    With sr
        ' Each entry is three lines in the order sP, sB, sC. On a short file ReadLine returns
        ' Nothing, which VB compares equal to "", so nP ends as one less than the last entry whose
        ' first line is empty or missing.
        For i = 1 To 10
            sP(i) = .ReadLine
            sB(i) = .ReadLine
            sC(i) = .ReadLine
            If sP(i) = "" Then nP = (i - 1)
        Next i
        .Close()
    End With
End Sub

Private Sub WriteFile()
    Dim fileEncoding As System.Text.Encoding
    Dim sw As System.IO.StreamWriter
    Dim fp As String = String.Empty
    fileEncoding = Encoding.Default
    fp = AppDir() + "score.txt"
    If Not File.Exists(fp) Then
        File.Create(fp).Close()
        WriteEmptyFile()
    End If
    sw = New System.IO.StreamWriter _
        (New System.IO.FileStream(fp, IO.FileMode.Truncate), fileEncoding)
    With sw
        For i = 1 To 10
            .WriteLine(sP(i))
            .WriteLine(sB(i))
            .WriteLine(sC(i))
        Next i
        .Close()
    End With
End Sub

Private Sub WriteEmptyFile()
    Dim fileEncoding As System.Text.Encoding
    Dim sw As System.IO.StreamWriter
    Dim fp As String = String.Empty
    fileEncoding = Encoding.Default
    fp = AppDir() + "score.txt"
    sw = New System.IO.StreamWriter _
        (New System.IO.FileStream(fp, IO.FileMode.Truncate), fileEncoding)
    With sw
        ' Seeds all ten entries with placeholders so that ReadFile finds 30 lines on the first
        ' run.
        For i = 1 To 10
            .WriteLine("---")
            .WriteLine("--:--:--")
            .WriteLine("999")
        Next i
        .Close()
    End With

End Sub

#End Region

#Region " application folder "

''' <summary>
''' This returns the folder of the running module with its trailing separator, so a file name can be
''' appended directly. For example, "\Program Files\App\app.exe" gives "\Program Files\App\".
''' </summary>
Private Function AppDir() As String
    Dim strAppExe As String = System.Reflection. _
        Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName
    ' If the path had no separator, LastIndexOf gives -1 and the result is an empty string.
    Dim strAppDir As String = strAppExe.Substring(0, strAppExe.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1)
    AppDir = strAppDir
End Function

#End Region

End Class
