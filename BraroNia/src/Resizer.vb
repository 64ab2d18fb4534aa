''' <summary>
''' Kept by frmMain for its layout; the form is laid out by prFormResize.
''' </summary>
Public Class Resizer
End Class
