' Replacement for the docking part of the Actipro UIStudio library (ActiproSoftware.UIStudio.Dock),
' which cannot be had here: tool windows are plain panels that the host form docks like any
' control, and the DockManager writes and reads their layout (shown, edge, size) as a plain text
' file.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms

Namespace ActiproSoftware.UIStudio.Dock

    Public Delegate Sub TabbedMdiWindowEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>Keeps the layout of the tool windows on its HostForm.</summary>
    Public Class DockManager
        Inherits Component
        Public Property HostForm As Form

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        ''' <summary>
        ''' Writes one line a tool window on the host form: name, shown, dock edge, width, height.
        ''' The second argument is kept for the call form; the file is the same either way.
        ''' </summary>
        Public Sub SaveToolWindowLayoutToFile(ByVal Path As String, ByVal Option2 As Boolean)
            Dim lines As New List(Of String)
            For Each w As ToolWindow In ToolWindows(HostForm)
                lines.Add(String.Join(vbTab, w.Name, CStr(w.Shown), CStr(CInt(w.Dock)), CStr(w.Width), CStr(w.Height)))
            Next
            File.WriteAllLines(Path, lines.ToArray())
        End Sub

        ''' <summary>Applies a file written by SaveToolWindowLayoutToFile; names it does not know are passed over.</summary>
        Public Sub LoadToolWindowLayoutFromFile(ByVal Path As String)
            Dim windows As List(Of ToolWindow) = ToolWindows(HostForm)
            For Each line As String In File.ReadAllLines(Path)
                Dim f() As String = line.Split(ControlChars.Tab)
                For Each w As ToolWindow In windows
                    If w.Name <> f(0) Then Continue For
                    w.Dock = CType(CInt(f(2)), DockStyle)
                    w.Width = CInt(f(3))
                    w.Height = CInt(f(4))
                    w.Visible = CBool(f(1))
                Next
            Next
        End Sub

        Private Shared Function ToolWindows(ByVal Parent As Control) As List(Of ToolWindow)
            Dim found As New List(Of ToolWindow)
            For Each c As Control In Parent.Controls
                If TypeOf c Is ToolWindow Then found.Add(DirectCast(c, ToolWindow))
                found.AddRange(ToolWindows(c))
            Next
            Return found
        End Function
    End Class

    ''' <summary>A tool window: a panel the host form docks; it holds its grid, tool bar and status bar.</summary>
    Public Class ToolWindow
        Inherits Panel
        Private m_Shown As Boolean = True

        ''' <summary>Whether the window is set to show, whatever its parent shows.</summary>
        Friend ReadOnly Property Shown() As Boolean
            Get
                Return m_Shown
            End Get
        End Property

        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            m_Shown = value
            MyBase.SetVisibleCore(value)
        End Sub
    End Class

    ''' <summary>A plain container for tool windows kept at an edge.</summary>
    Public Class AutoHideContainer
        Inherits Panel
    End Class

    ''' <summary>A plain container for the tabs of hidden tool windows.</summary>
    Public Class AutoHideTabStripPanel
        Inherits Panel
    End Class

End Namespace

Namespace ActiproSoftware.Products
    ''' <summary>Keeps the namespace, which the code imports and does not use.</summary>
    Friend Module NamespaceMarker
    End Module
End Namespace

Namespace ActiproSoftware.Products.Docking
    ''' <summary>Keeps the namespace, which the code imports and does not use.</summary>
    Friend Module NamespaceMarker
    End Module
End Namespace
