' Declares the controls that belong to the main form: buttons, a text box, a timer, labels,
' picture boxes and many menu items. Each one is a Friend WithEvents field, so a Handles clause
' that names a field receives events from whatever object the field currently holds. Putting a new
' object in a field moves those handlers to it. Because the class is partial, these fields merge
' with the other declarations of Form1 into a single type.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Designer Variables "
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' A WithEvents field stays Nothing until an object is assigned to it, so handlers tied to it
    ''' with Handles cannot fire before that assignment.
    ''' </summary>
    Friend WithEvents btnOK_p5 As System.Windows.Forms.Button
    Friend WithEvents btnCancel_p5 As System.Windows.Forms.Button
    Friend WithEvents txtKeyDelay As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the thread that runs the form's message loop, so its
    ''' handlers can touch these controls directly. It raises nothing until Enabled is set to True
    ''' or Start is called.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' MenuItem is the classic menu class, used with MainMenu or ContextMenu rather than with
    ''' ToolStrip menus. Its Click event is what a Handles clause on these fields catches.
    ''' </summary>
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFullScreen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowInfo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A PictureBox raises Click and mouse events like any other control, so these images can act
    ''' as clickable surfaces.
    ''' </summary>
    Friend WithEvents picScreen As System.Windows.Forms.PictureBox
    Friend WithEvents picNew As System.Windows.Forms.PictureBox
    Friend WithEvents picPlay As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents pic_nPressed As System.Windows.Forms.PictureBox
    Friend WithEvents pic_pPressed As System.Windows.Forms.PictureBox
    Friend WithEvents pic_hPressed As System.Windows.Forms.PictureBox
    Friend WithEvents mnuKeyDelay As System.Windows.Forms.MenuItem
    Friend WithEvents cmuShowInfo As System.Windows.Forms.MenuItem
    Friend WithEvents cmuShowGrid As System.Windows.Forms.MenuItem
    Friend WithEvents cmuTips As System.Windows.Forms.MenuItem
    Friend WithEvents cmuSound As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents cmuColorBlack As System.Windows.Forms.MenuItem
#End Region ' Windows Form Designer generated code
#End Region ' Designer Variables

End Class
