' Replacement for the status bar of the Actipro UIStudio library (ActiproSoftware.UIStudio.Bar),
' which cannot be had here: a Control docked at the bottom that paints its label panels from left
' to right (fixed width, as wide as the text, or sharing what is left: Spring).
Imports System.Drawing
Imports System.Windows.Forms

Namespace ActiproSoftware.UIStudio.Bar

    Public Class StatusBar
        Inherits Control
        Private ReadOnly m_Panels As StatusBarPanelCollection
        Private m_GripperVisible As Boolean = True

        Public Sub New()
            m_Panels = New StatusBarPanelCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Dock = DockStyle.Bottom
        End Sub

        Protected Overrides ReadOnly Property DefaultSize() As Size
            Get
                Return New Size(200, 24)
            End Get
        End Property

        Public ReadOnly Property Panels() As StatusBarPanelCollection
            Get
                Return m_Panels
            End Get
        End Property

        ''' <summary>Whether the size grip is drawn in the right corner.</summary>
        Public Property GripperVisible() As Boolean
            Get
                Return m_GripperVisible
            End Get
            Set(ByVal value As Boolean)
                m_GripperVisible = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim grip As Integer = If(m_GripperVisible, 16, 0)
            Dim widths(m_Panels.Count - 1) As Integer
            Dim used As Integer = 0
            Dim springs As Integer = 0
            For i As Integer = 0 To m_Panels.Count - 1
                Select Case m_Panels(i).AutoSize
                    Case StatusBarPanelAutoSize.Spring
                        springs += 1
                    Case StatusBarPanelAutoSize.Contents
                        widths(i) = TextRenderer.MeasureText(m_Panels(i).Content(), Font).Width + 8
                    Case Else
                        widths(i) = m_Panels(i).Width
                End Select
                used += widths(i)
            Next
            Dim x As Integer = 0
            For i As Integer = 0 To m_Panels.Count - 1
                If m_Panels(i).AutoSize = StatusBarPanelAutoSize.Spring Then widths(i) = Math.Max(0, (ClientSize.Width - grip - used) \ springs)
                Dim r As New Rectangle(x, 0, widths(i), ClientSize.Height)
                Dim colour As Color = m_Panels(i).Colour()
                If colour.IsEmpty Then colour = ForeColor
                TextRenderer.DrawText(e.Graphics, m_Panels(i).Content(), Font, Rectangle.Inflate(r, -3, 0), colour, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                x += widths(i)
                If i < m_Panels.Count - 1 Then e.Graphics.DrawLine(SystemPens.ControlDark, x - 1, 3, x - 1, ClientSize.Height - 4)
            Next
            If m_GripperVisible Then ControlPaint.DrawSizeGrip(e.Graphics, BackColor, ClientSize.Width - grip, ClientSize.Height - grip, grip, grip)
        End Sub
    End Class

    ''' <summary>The common panel class: its width rule and the key it is looked up by.</summary>
    Public MustInherit Class StatusBarPanel
        Private m_AutoSize As StatusBarPanelAutoSize = StatusBarPanelAutoSize.None
        Private m_Width As Integer = 100
        Public Property Key As String = ""
        Friend Owner As StatusBar

        Public Property AutoSize() As StatusBarPanelAutoSize
            Get
                Return m_AutoSize
            End Get
            Set(ByVal value As StatusBarPanelAutoSize)
                m_AutoSize = value
                Repaint()
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return m_Width
            End Get
            Set(ByVal value As Integer)
                m_Width = value
                Repaint()
            End Set
        End Property

        Friend MustOverride Function Content() As String

        Friend MustOverride Function Colour() As Color

        Protected Sub Repaint()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class StatusBarLabelPanel
        Inherits StatusBarPanel
        Private m_Text As String = ""
        Private m_ForeColor As Color = Color.Empty

        Public Property Text() As String
            Get
                Return m_Text
            End Get
            Set(ByVal value As String)
                m_Text = value
                Repaint()
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return m_ForeColor
            End Get
            Set(ByVal value As Color)
                m_ForeColor = value
                Repaint()
            End Set
        End Property

        Friend Overrides Function Content() As String
            Return m_Text
        End Function

        Friend Overrides Function Colour() As Color
            Return m_ForeColor
        End Function
    End Class

    ''' <summary>The panels of a status bar, by position or by Key.</summary>
    Public Class StatusBarPanelCollection
        Inherits NamedCollection(Of StatusBarPanel)
        Private ReadOnly m_Owner As StatusBar

        Friend Sub New(ByVal Owner As StatusBar)
            m_Owner = Owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal Key As String) As StatusBarPanel
            Get
                Return Find(Key, Function(p) p.Key)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As StatusBarPanel)
            MyBase.InsertItem(index, item)
            item.Owner = m_Owner
            m_Owner.Invalidate()
        End Sub
    End Class

End Namespace
