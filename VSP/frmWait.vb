''' <summary>
''' Declares the wait form, with no members or behavior of its own.
''' </summary>
Public Class frmWait
End Class
