' Declares the fields for the controls of an MDI parent form: a menu strip with File, Edit, View,
' Tools, Windows and Help menus, a tool strip, a status strip, toolbar and status bar controls
' from a docking library, auto-hide containers, and a tool window holding a grid. The class
' inherits Form and is marked Partial, so this field list joins the rest of the class at compile
' time. Most fields are Friend and WithEvents, so any method in the class with a Handles clause
' can bind to their events. A Boolean flag and a public WindowFocused event carry form-level state
' and notifications.
Imports Ionic.Zip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that are disposed together with the form; like any reference field it is
    ''' Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these menu items are WithEvents, assigning a new instance to one detaches
    ''' Handles-bound handlers from the old item and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The separator numbers only tell the fields apart; they do not give the order in which the
    ''' separators appear in a menu or strip.
    ''' </summary>
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Toolbar buttons are separate objects from the menu items of the same name, so each raises
    ''' its own Click event and needs its own handler.
    ''' </summary>
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' CROSSHAIR, ZOOMIN and ZOOMOUT are plain ToolStripButtons, so each click raises Click.
    ''' </summary>
    Friend WithEvents CROSSHAIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZOOMIN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZOOMOUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' PERIODICITY is a drop-down button, so it shows a list of items when pressed rather than
    ''' acting on a single click.
    ''' </summary>
    Friend WithEvents PERIODICITY As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DailyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeeklyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The auto-hide containers and tab strip panels come in two matching pairs, numbered 1 and 2.
    ''' </summary>
    Friend WithEvents AutoHideContainer1 As ActiproSoftware.UIStudio.Dock.AutoHideContainer
    Friend WithEvents AutoHideTabStripPanel1 As ActiproSoftware.UIStudio.Dock.AutoHideTabStripPanel
    ''' <summary>
    ''' twGroups is a dockable tool window from the same docking library as the auto-hide
    ''' containers.
    ''' </summary>
    Friend WithEvents twGroups As ActiproSoftware.UIStudio.Dock.ToolWindow
    Friend WithEvents ToolBar1 As ActiproSoftware.UIStudio.Bar.ToolBar
    ''' <summary>
    ''' The grid's columns are declared one by one as text box columns, so each cell is edited and
    ''' shown as text.
    ''' </summary>
    Friend WithEvents DGSecurityGroups As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' StatusBar2 comes from the toolbar library and is declared alongside the standard
    ''' StatusStrip.
    ''' </summary>
    Friend WithEvents StatusBar2 As ActiproSoftware.UIStudio.Bar.StatusBar
    Friend WithEvents AutoHideContainer2 As ActiproSoftware.UIStudio.Dock.AutoHideContainer
    Friend WithEvents AutoHideTabStripPanel2 As ActiproSoftware.UIStudio.Dock.AutoHideTabStripPanel

    ''' <summary>
    ''' Private and Boolean, so it starts False, and only code in this class can change it.
    ''' </summary>
    Private ChildFormsPresentStstusChanged As Boolean
    ''' <summary>
    ''' Public, so code outside the form can subscribe; a handler must match the
    ''' TabbedMdiWindowEventHandler signature, and the event fires only when the class raises it
    ''' with RaiseEvent.
    ''' </summary>
    Public Event WindowFocused As ActiproSoftware.UIStudio.Dock.TabbedMdiWindowEventHandler
End Class
