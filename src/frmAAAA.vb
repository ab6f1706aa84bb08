''' <summary>
''' Declares this part of the class, which adds no members here.
''' </summary>
Public Class frmAAAA

End Class
