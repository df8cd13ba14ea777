' Declares, as Friend fields of a Windows Forms window, its picture boxes, progress bar, menu
' items and five panels, together with the buttons, labels, text boxes and list boxes whose names
' share each panel's number. Every field is WithEvents, so methods of Form1 can handle its events
' through Handles clauses, and assigning a new control to a field moves those handlers onto it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picture box numbering starts at 2 and 10 to 15 are declared in descending order; field order
    ''' has no effect on layout or tab order.
    ''' </summary>
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' MenuItem is the classic Windows Forms menu entry type, separate from ToolStripMenuItem, and
    ''' only shows up once it is added to a menu.
    ''' </summary>
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A field records no parent, so a control belongs to whichever panel's Controls collection it
    ''' is added to, whatever suffix its name carries.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMV As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCE As System.Windows.Forms.TextBox
    Friend WithEvents txtCycle As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The _p2 suffix matches Panel2 in name only; the same goes for the _p3, _p4 and _p5 controls
    ''' further down.
    ''' </summary>
    Friend WithEvents btnCancel_p2 As System.Windows.Forms.Button
    Friend WithEvents btnOK_p2 As System.Windows.Forms.Button
    Friend WithEvents Label_p2 As System.Windows.Forms.Label
    Friend WithEvents txtPN1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_PN1 As System.Windows.Forms.Label
    Friend WithEvents txtPN2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_PN2 As System.Windows.Forms.Label
    Friend WithEvents txtPN3 As System.Windows.Forms.TextBox
    Friend WithEvents Label_PN3 As System.Windows.Forms.Label
    Friend WithEvents txtPN4 As System.Windows.Forms.TextBox
    Friend WithEvents Label_PN4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnOK_p3 As System.Windows.Forms.Button
    Friend WithEvents txtHighScore As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel_p4 As System.Windows.Forms.Button
    Friend WithEvents btnOK_p4 As System.Windows.Forms.Button
    Friend WithEvents Label_p4 As System.Windows.Forms.Label
    Friend WithEvents Label2_p4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each ListBox keeps its own Items collection, so entries shown in ListBox1 are not shared
    ''' with ListBox2.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox_P4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Panel5 is declared with labels only and no button.
    ''' </summary>
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1_p5 As System.Windows.Forms.Label
    Friend WithEvents Label2_p5 As System.Windows.Forms.Label

End Class
