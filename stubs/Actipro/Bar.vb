' Replacement for the bars of the Actipro UIStudio library (ActiproSoftware.UIStudio.Bar), which
' cannot be had here: a small working version over Windows Forms. A BarManager keeps its commands
' by FullName (Category & "." & Name) and raises CommandClick when a link is clicked and
' CommandPopup when a popup opens; tool bars are ToolStrips in BarDockAreas (flow panels),
' popup menus are ContextMenuStrips, and the bar layout is written to and read from a plain text
' file. Image indexes are taken and not kept: no image list is in use.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Namespace ActiproSoftware.UIStudio.Bar

    ''' <summary>What CommandClick and CommandPopup hand on: the command of the link.</summary>
    Public Class BarCommandLinkEventArgs
        Inherits EventArgs
        Private ReadOnly m_Command As BarCommand

        Friend Sub New(ByVal Command As BarCommand)
            m_Command = Command
        End Sub

        Public ReadOnly Property Command() As BarCommand
            Get
                Return m_Command
            End Get
        End Property
    End Class

    ''' <summary>The common command class; button, popup button and expander are siblings under it.</summary>
    Public MustInherit Class BarCommand
        Private ReadOnly m_Category As String
        Private ReadOnly m_Name As String
        Private m_Text As String
        Private m_ToolTipText As String = ""
        Private m_Image As Image
        Private m_Enabled As Boolean = True
        Public Property Tag As Object

        ''' <summary>Raised when a shown state changes, so that the items that show it follow.</summary>
        Friend Event Changed As EventHandler

        Protected Sub New(ByVal Category As String, ByVal Name As String, ByVal Text As String)
            m_Category = Category
            m_Name = Name
            m_Text = Text
        End Sub

        Public ReadOnly Property FullName() As String
            Get
                Return m_Category & "." & m_Name
            End Get
        End Property

        Public Property Text() As String
            Get
                Return m_Text
            End Get
            Set(ByVal value As String)
                m_Text = value
                NotifyChanged()
            End Set
        End Property

        Public Property ToolTipText() As String
            Get
                Return m_ToolTipText
            End Get
            Set(ByVal value As String)
                m_ToolTipText = value
                NotifyChanged()
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return m_Image
            End Get
            Set(ByVal value As Image)
                m_Image = value
                NotifyChanged()
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return m_Enabled
            End Get
            Set(ByVal value As Boolean)
                m_Enabled = value
                NotifyChanged()
            End Set
        End Property

        Protected Sub NotifyChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class BarButtonCommand
        Inherits BarCommand
        Private m_Checked As Boolean

        Public Sub New(ByVal Category As String, ByVal Name As String, ByVal Text As String, ByVal ImageIndex As Integer)
            MyBase.New(Category, Name, Text)
        End Sub

        Public Property Checked() As Boolean
            Get
                Return m_Checked
            End Get
            Set(ByVal value As Boolean)
                m_Checked = value
                NotifyChanged()
            End Set
        End Property
    End Class

    ''' <summary>What the popup button and the expander share: links of their own.</summary>
    Public MustInherit Class BarCommandWithLinks
        Inherits BarCommand
        Private ReadOnly m_Links As New BarCommandLinkCollection

        Protected Sub New(ByVal Category As String, ByVal Name As String, ByVal Text As String)
            MyBase.New(Category, Name, Text)
        End Sub

        Public ReadOnly Property CommandLinks() As BarCommandLinkCollection
            Get
                Return m_Links
            End Get
        End Property
    End Class

    ''' <summary>A command that opens a drop-down of its links (a menu of the main menu, a sub-menu).</summary>
    Public Class BarPopupButtonCommand
        Inherits BarCommandWithLinks

        Public Sub New(ByVal Category As String, ByVal Name As String, ByVal Text As String, ByVal ImageIndex As Integer)
            MyBase.New(Category, Name, Text)
        End Sub
    End Class

    ''' <summary>A command whose links stand in its place in a menu, asked for afresh (CommandPopup) each time the menu opens.</summary>
    Public Class BarExpanderButtonCommand
        Inherits BarCommandWithLinks

        Public Sub New(ByVal Category As String, ByVal Name As String, ByVal Text As String, ByVal ImageIndex As Integer)
            MyBase.New(Category, Name, Text)
        End Sub
    End Class

    ''' <summary>One place where a command is shown: on a tool bar, in a popup menu or in a drop-down.</summary>
    Public Class BarCommandLink
        Private ReadOnly m_Command As BarCommand

        ''' <summary>True puts a separator before the link; set it before the link is added.</summary>
        Public Property BeginAGroup As Boolean

        Public Sub New(ByVal Command As BarCommand)
            m_Command = Command
        End Sub

        Public ReadOnly Property Command() As BarCommand
            Get
                Return m_Command
            End Get
        End Property
    End Class

    Public Class BarButtonLink
        Inherits BarCommandLink

        Public Sub New(ByVal Command As BarButtonCommand)
            MyBase.New(Command)
        End Sub

        ''' <summary>A link with a command of its own, made at run time (the window list).</summary>
        Public Sub New(ByVal Category As String, ByVal Name As String, ByVal Text As String, ByVal ImageIndex As Integer, ByVal Enabled As Boolean, ByVal Checkable As Boolean, ByVal IsChecked As Boolean, ByVal BeginAGroup As Boolean)
            MyBase.New(New BarButtonCommand(Category, Name, Text, ImageIndex))
            Command.Enabled = Enabled
            Command.Checked = Checkable AndAlso IsChecked
            Me.BeginAGroup = BeginAGroup
        End Sub

        Public Shadows ReadOnly Property Command() As BarButtonCommand
            Get
                Return DirectCast(MyBase.Command, BarButtonCommand)
            End Get
        End Property
    End Class

    ''' <summary>What the collections of the bars and the status bar share: a range added at once, an item found by its key.</summary>
    Public MustInherit Class NamedCollection(Of T)
        Inherits Collection(Of T)

        Public Sub AddRange(ByVal Items() As T)
            For Each i As T In Items
                Add(i)
            Next
        End Sub

        ''' <summary>The item whose key (by KeyOf) is Key, or Nothing.</summary>
        Protected Function Find(ByVal Key As String, ByVal KeyOf As Func(Of T, String)) As T
            For Each i As T In Me
                If KeyOf(i) = Key Then Return i
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>The commands of a BarManager; a String index looks a command up by FullName (Nothing when absent).</summary>
    Public Class BarCommandCollection
        Inherits NamedCollection(Of BarCommand)

        Default Public Overloads ReadOnly Property Item(ByVal FullName As String) As BarCommand
            Get
                Return Find(FullName, Function(c) c.FullName)
            End Get
        End Property
    End Class

    ''' <summary>The links of a tool bar, popup menu or command; what shows them is rebuilt when they change.</summary>
    Public Class BarCommandLinkCollection
        Inherits NamedCollection(Of BarCommandLink)
        Friend Event Changed As EventHandler

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarCommandLink)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As BarCommandLink)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PopupMenuCollection
        Inherits NamedCollection(Of PopupMenu)
        Private ReadOnly m_Manager As BarManager

        Friend Sub New(ByVal Manager As BarManager)
            m_Manager = Manager
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal Key As String) As PopupMenu
            Get
                Return Find(Key, Function(p) p.Key)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As PopupMenu)
            MyBase.InsertItem(index, item)
            item.Manager = m_Manager
        End Sub
    End Class

    Public Class ToolBarCollection
        Inherits NamedCollection(Of ToolBar)
        Private ReadOnly m_Manager As BarManager

        Friend Sub New(ByVal Manager As BarManager)
            m_Manager = Manager
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ToolBar)
            MyBase.InsertItem(index, item)
            item.Manager = m_Manager
        End Sub
    End Class

    ''' <summary>Keeps the commands, tool bars and popup menus of a form and raises their events.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Commands As New BarCommandCollection
        Private ReadOnly m_PopupMenus As PopupMenuCollection
        Private ReadOnly m_ToolBars As ToolBarCollection

        Public Event CommandClick(ByVal sender As Object, ByVal e As BarCommandLinkEventArgs)
        Public Event CommandPopup(ByVal sender As Object, ByVal e As BarCommandLinkEventArgs)

        Public Sub New()
            m_PopupMenus = New PopupMenuCollection(Me)
            m_ToolBars = New ToolBarCollection(Me)
        End Sub

        Public Sub New(ByVal Container As IContainer)
            Me.New()
            Container.Add(Me)
        End Sub

        Public ReadOnly Property Commands() As BarCommandCollection
            Get
                Return m_Commands
            End Get
        End Property

        Public ReadOnly Property PopupMenus() As PopupMenuCollection
            Get
                Return m_PopupMenus
            End Get
        End Property

        Public ReadOnly Property ToolBars() As ToolBarCollection
            Get
                Return m_ToolBars
            End Get
        End Property

        Friend Sub OnCommandClick(ByVal Command As BarCommand)
            RaiseEvent CommandClick(Me, New BarCommandLinkEventArgs(Command))
        End Sub

        Friend Sub OnCommandPopup(ByVal Command As BarCommand)
            RaiseEvent CommandPopup(Me, New BarCommandLinkEventArgs(Command))
        End Sub

        ''' <summary>
        ''' Writes one line a tool bar (name, visible, dock area, place in it) and one a command
        ''' (FullName, enabled). The second argument is kept for the call form; the file is the
        ''' same either way.
        ''' </summary>
        Public Sub SaveBarLayoutToFile(ByVal Path As String, ByVal Option2 As Boolean)
            Dim lines As New List(Of String)
            For Each b As ToolBar In m_ToolBars
                Dim area As String = If(TypeOf b.Parent Is BarDockArea, b.Parent.Name, "")
                lines.Add(String.Join(vbTab, "ToolBar", b.Name, CStr(b.Shown), area, CStr(If(area = "", 0, b.Parent.Controls.GetChildIndex(b)))))
            Next
            For Each c As BarCommand In m_Commands
                lines.Add(String.Join(vbTab, "Command", c.FullName, CStr(c.Enabled)))
            Next
            File.WriteAllLines(Path, lines.ToArray())
        End Sub

        ''' <summary>Applies a file written by SaveBarLayoutToFile; names it does not know are passed over.</summary>
        Public Sub LoadBarLayoutFromFile(ByVal Path As String)
            For Each line As String In File.ReadAllLines(Path)
                Dim f() As String = line.Split(ControlChars.Tab)
                If f(0) = "Command" Then
                    Dim c As BarCommand = m_Commands(f(1))
                    If c IsNot Nothing Then c.Enabled = CBool(f(2))
                ElseIf f(0) = "ToolBar" Then
                    For Each b As ToolBar In m_ToolBars
                        If b.Name <> f(1) Then Continue For
                        Dim form As Form = b.FindForm()
                        If f(3) <> "" AndAlso form IsNot Nothing Then
                            For Each area As Control In form.Controls.Find(f(3), True)
                                If TypeOf area Is BarDockArea Then
                                    area.Controls.Add(b)
                                    area.Controls.SetChildIndex(b, CInt(f(4)))
                                End If
                            Next
                        End If
                        b.Visible = CBool(f(2))
                    Next
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An edge of the form where tool bars sit side by side, in the order they are added; set Dock to the edge.</summary>
    Public Class BarDockArea
        Inherits FlowLayoutPanel

        Public Sub New()
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
        End Sub

        Protected Overrides Sub OnDockChanged(ByVal e As EventArgs)
            If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then FlowDirection = FlowDirection.TopDown Else FlowDirection = FlowDirection.LeftToRight
            MyBase.OnDockChanged(e)
        End Sub
    End Class

    ''' <summary>A tool bar: a ToolStrip that shows its links; add it to BarManager.ToolBars so its clicks reach the manager.</summary>
    Public Class ToolBar
        Inherits ToolStrip
        Private ReadOnly m_Links As New BarCommandLinkCollection
        Private m_Shown As Boolean = True
        Friend Manager As BarManager

        Public Sub New()
            MyBase.New()
            BarItems.Bind(Items, m_Links, Function() Manager, False)
        End Sub

        Public ReadOnly Property CommandLinks() As BarCommandLinkCollection
            Get
                Return m_Links
            End Get
        End Property

        ''' <summary>Whether the bar is set to show, whatever its parent shows (Visible reads False while the form is hidden).</summary>
        Friend ReadOnly Property Shown() As Boolean
            Get
                Return m_Shown
            End Get
        End Property

        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            m_Shown = value
            MyBase.SetVisibleCore(value)
        End Sub

        ''' <summary>A link's mnemonic ("&amp;New") acts with Alt only: Mono's ToolStrip takes the bare letter, which is the main window's chart key (N, P...).</summary>
        Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
            If (Control.ModifierKeys And Keys.Alt) <> Keys.Alt Then Return False
            Return MyBase.ProcessMnemonic(charCode)
        End Function
    End Class

    ''' <summary>A popup menu, shown as a ContextMenuStrip (Show, or a control's ContextMenuStrip).</summary>
    Public Class PopupMenu
        Inherits ContextMenuStrip
        Private ReadOnly m_Links As New BarCommandLinkCollection
        Private m_Key As String
        Friend Manager As BarManager

        Public Sub New(ByVal Key As String)
            m_Key = Key
            Name = Key
            BarItems.Bind(Items, m_Links, Function() Manager, True)
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return m_Key
            End Get
        End Property

        Public ReadOnly Property CommandLinks() As BarCommandLinkCollection
            Get
                Return m_Links
            End Get
        End Property

        Protected Overrides Sub OnOpening(ByVal e As CancelEventArgs)
            BarItems.Fill(Items, m_Links, Function() Manager, True, True)
            MyBase.OnOpening(e)
        End Sub
    End Class

    ''' <summary>Builds the Windows Forms items that show a list of links, and keeps them in step with their commands.</summary>
    Friend Module BarItems

        ''' <summary>Fills the items now and again whenever the links change.</summary>
        Friend Function Bind(ByVal Items As ToolStripItemCollection, ByVal Links As BarCommandLinkCollection, ByVal Manager As Func(Of BarManager), ByVal InMenu As Boolean) As EventHandler
            Dim refill As EventHandler = Sub(s, e) Fill(Items, Links, Manager, InMenu, False)
            refill(Nothing, EventArgs.Empty)
            AddHandler Links.Changed, refill
            Return refill
        End Function

        ''' <summary>
        ''' One item a link. In a menu an expander's links stand in its place; with RaisePopups the
        ''' manager is first asked (CommandPopup) to fill them.
        ''' </summary>
        Friend Sub Fill(ByVal Items As ToolStripItemCollection, ByVal Links As BarCommandLinkCollection, ByVal Manager As Func(Of BarManager), ByVal InMenu As Boolean, ByVal RaisePopups As Boolean)
            For Each old As ToolStripItem In Items.Cast(Of ToolStripItem)().ToArray()
                old.Dispose()
            Next
            Items.Clear()
            For Each link As BarCommandLink In Links
                If InMenu AndAlso TypeOf link.Command Is BarExpanderButtonCommand Then
                    If RaisePopups AndAlso Manager() IsNot Nothing Then Manager().OnCommandPopup(link.Command)
                    Dim group As Boolean = link.BeginAGroup
                    For Each inner As BarCommandLink In DirectCast(link.Command, BarExpanderButtonCommand).CommandLinks
                        Add(Items, inner, Manager, InMenu, group OrElse inner.BeginAGroup)
                        group = False
                    Next
                Else
                    Add(Items, link, Manager, InMenu, link.BeginAGroup)
                End If
            Next
        End Sub

        Private Sub Add(ByVal Items As ToolStripItemCollection, ByVal Link As BarCommandLink, ByVal Manager As Func(Of BarManager), ByVal InMenu As Boolean, ByVal Group As Boolean)
            If Group AndAlso Items.Count > 0 Then Items.Add(New ToolStripSeparator)
            Dim cmd As BarCommand = Link.Command
            Dim item As ToolStripItem
            If TypeOf cmd Is BarCommandWithLinks Then
                Dim links As BarCommandLinkCollection = DirectCast(cmd, BarCommandWithLinks).CommandLinks
                Dim drop As ToolStripDropDownItem
                If InMenu Then drop = New ToolStripMenuItem Else drop = New ToolStripDropDownButton
                Dim refill As EventHandler = Bind(drop.DropDownItems, links, Manager, True)
                AddHandler drop.DropDownOpening, Sub(s, e)
                                                     If Manager() IsNot Nothing Then Manager().OnCommandPopup(cmd)
                                                     Fill(drop.DropDownItems, links, Manager, True, True)
                                                 End Sub
                AddHandler drop.Disposed, Sub(s, e) RemoveHandler links.Changed, refill
                item = drop
            Else
                If InMenu Then item = New ToolStripMenuItem Else item = New ToolStripButton
                AddHandler item.Click, Sub(s, e)
                                           If Manager() IsNot Nothing Then Manager().OnCommandClick(cmd)
                                       End Sub
            End If
            Dim follow As EventHandler = Sub(s, e) Show(item, cmd)
            follow(Nothing, EventArgs.Empty)
            AddHandler cmd.Changed, follow
            AddHandler item.Disposed, Sub(s, e) RemoveHandler cmd.Changed, follow
            Items.Add(item)
        End Sub

        Private Sub Show(ByVal Item As ToolStripItem, ByVal Command As BarCommand)
            Item.Text = Command.Text
            Item.Image = Command.Image
            Item.ToolTipText = Command.ToolTipText
            Item.Enabled = Command.Enabled
            If TypeOf Item Is ToolStripButton AndAlso Command.Image IsNot Nothing Then Item.DisplayStyle = ToolStripItemDisplayStyle.Image
            If TypeOf Command Is BarButtonCommand Then
                Dim isChecked As Boolean = DirectCast(Command, BarButtonCommand).Checked
                If TypeOf Item Is ToolStripMenuItem Then DirectCast(Item, ToolStripMenuItem).Checked = isChecked
                If TypeOf Item Is ToolStripButton Then DirectCast(Item, ToolStripButton).Checked = isChecked
            End If
        End Sub
    End Module

End Namespace

Namespace ActiproSoftware.UIStudio.Bar.Net20
    ''' <summary>Keeps the namespace, which the code imports and does not use.</summary>
    Friend Module NamespaceMarker
    End Module
End Namespace
