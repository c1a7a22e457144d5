''' <summary>
''' Declares the frmCheck class, which adds no members or handlers here.
''' </summary>
Public Class frmCheck

End Class
