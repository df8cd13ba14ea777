' Declares menu items, a picture box and a timer as Form1 fields; Option Strict Off allows late
' binding and implicit narrowing in this file.
Option Strict Off
Option Explicit On

Imports SamLoyd.cDIB
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to each field's events.
    ''' </summary>
    Friend WithEvents cmuColorWhite As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents cmuImages As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents cmuExit As System.Windows.Forms.MenuItem
    Friend WithEvents pic_sPressed As System.Windows.Forms.PictureBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
End Class
