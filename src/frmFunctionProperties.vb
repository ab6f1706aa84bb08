Option Explicit On
''' <summary>
''' Controls and layout come from the designer partial; this part adds no behaviour.
''' </summary>
Friend Class frmFunctionProperties
    Inherits System.Windows.Forms.Form

End Class
