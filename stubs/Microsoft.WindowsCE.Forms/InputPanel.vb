' Stand-in for the Windows CE device part Microsoft.WindowsCE.Forms: the soft input panel (SIP) of a
' Pocket PC does not exist on this machine. It keeps only the members SamLoyd uses and shows nothing.
Public Class InputPanel
    ' True while the soft keyboard is up; the program sets it False to hide the keyboard.
    Public Property Enabled As Boolean
End Class
