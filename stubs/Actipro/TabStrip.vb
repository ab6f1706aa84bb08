' Replacement for the tab strip of the Actipro UIStudio library (ActiproSoftware.UIStudio.TabStrip)
' and the fills of ActiproSoftware.Drawing, which cannot be had here: a TabControl with its pages.
' The renderer and its fills only keep what the designer sets: the tabs are drawn the plain
' Windows Forms way.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace ActiproSoftware.UIStudio.TabStrip

    Public Class TabStrip
        Inherits TabControl
        Implements ISupportInitialize
        Public Property AutoSetFocusOnClick As Boolean
        Public Property Renderer As VisualStudio2005DocumentWindowTabStripRenderer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TabStripPage
        Inherits TabPage
        Public Property Key As String = ""
        Public Property TabSelectedFont As Font
    End Class

    Public Class VisualStudio2005DocumentWindowTabStripRenderer
        Public Property TabStripButtonHotBackgroundFill As ActiproSoftware.Drawing.BackgroundFill
        Public Property TabStripButtonHotPressedBackgroundFill As ActiproSoftware.Drawing.BackgroundFill
        Public Property TabStripPageDefaultBackgroundFill As ActiproSoftware.Drawing.BackgroundFill
        Public Property TabStripTabContainerBackgroundFill As ActiproSoftware.Drawing.BackgroundFill
        Public Property TabStripTabContainerBorderVisible As Boolean
        Public Property TabStripTabIndent As Integer
        Public Property TabStripTabOuterMargin As Integer
        Public Property TabStripTabOverlap As Integer
        Public Property TabStripTabSelectedFont As Font
        Public Property TabStripTabUnselectedFont As Font
    End Class

End Namespace

Namespace ActiproSoftware.Drawing

    Public Enum TwoColorLinearGradientStyle
        Normal
    End Enum

    Public Enum BackgroundFillRotationType
        None
    End Enum

    Public MustInherit Class BackgroundFill
    End Class

    Public Class SolidColorBackgroundFill
        Inherits BackgroundFill

        ''' <summary>
        ''' The colour is dropped, though the library's fill paints with it.
        ''' </summary>
        Public Sub New(ByVal Colour As Color)
        End Sub
    End Class

    Public Class TwoColorLinearGradient
        Inherits BackgroundFill

        ''' <summary>
        ''' All arguments are dropped; the library builds the gradient from them.
        ''' </summary>
        Public Sub New(ByVal StartColor As Color, ByVal EndColor As Color, ByVal Angle As Single, ByVal Style As TwoColorLinearGradientStyle, ByVal Rotation As BackgroundFillRotationType)
        End Sub
    End Class

    Public Class MultiColorLinearGradient
        Inherits BackgroundFill
        Public Property Angle As Single
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property IntermediateColors As LinearGradientColorPosition()
    End Class

    Public Class LinearGradientColorPosition

        ''' <summary>
        ''' Both arguments are dropped; in the library they place one colour stop.
        ''' </summary>
        Public Sub New(ByVal Colour As Color, ByVal Position As Single)
        End Sub
    End Class

End Namespace
