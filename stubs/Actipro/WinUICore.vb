' Replacement for the renderer manager of the Actipro UIStudio library (ActiproSoftware.WinUICore),
' which cannot be had here: it keeps the colour scheme number the main window sets; the bars are
' drawn the plain Windows Forms way whatever it holds.
Imports System.ComponentModel

Namespace ActiproSoftware.WinUICore

    Public Class UIRendererManager
        Inherits Component
        Public Property ColorSchemeType As Integer

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace ActiproSoftware.Shared.UI
    ''' <summary>Keeps the namespace, which the code imports and does not use.</summary>
    Friend Module NamespaceMarker
    End Module
End Namespace
