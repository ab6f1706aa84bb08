''' <summary>
''' Declares a class that adds no members, state or behavior here.
''' </summary>
Public Class frmPanelHolder

End Class
