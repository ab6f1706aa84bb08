Partial Class MDIParent
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonMessenger As System.Windows.Forms.ToolStripButton
    Friend WithEvents MessagesFromELDELINSecuritiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SecurityOpenOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousSecurityToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NextSecurityToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenPreviousSecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenNextSecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarManager1 As ActiproSoftware.UIStudio.Bar.BarManager
    Friend WithEvents BarDockArea3 As ActiproSoftware.UIStudio.Bar.BarDockArea
    Friend WithEvents BarDockArea1 As ActiproSoftware.UIStudio.Bar.BarDockArea
    Friend WithEvents BarDockArea4 As ActiproSoftware.UIStudio.Bar.BarDockArea
    Friend WithEvents BarDockArea2 As ActiproSoftware.UIStudio.Bar.BarDockArea
    Friend WithEvents UiRendererManager1 As ActiproSoftware.WinUICore.UIRendererManager
    Friend WithEvents StatusBar1 As ActiproSoftware.UIStudio.Bar.StatusBar
    Friend WithEvents BarDockArea5 As ActiproSoftware.UIStudio.Bar.BarDockArea
    Friend WithEvents DockManager1 As ActiproSoftware.UIStudio.Dock.DockManager
    Friend WithEvents twRecentSecurities As ActiproSoftware.UIStudio.Dock.ToolWindow
    Friend WithEvents DGRecentSecurities As System.Windows.Forms.DataGridView
    Friend WithEvents twMyFavorite As ActiproSoftware.UIStudio.Dock.ToolWindow
    Friend WithEvents SName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SecPath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SecSymbol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SecName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGFavoriteSecurities As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents twTemplates As ActiproSoftware.UIStudio.Dock.ToolWindow
    Friend WithEvents DGChartTemplates As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tmrToolWindows As System.Windows.Forms.Timer
    Friend WithEvents tbRecentSecurities As ActiproSoftware.UIStudio.Bar.ToolBar
    Friend WithEvents tbMyFavorite As ActiproSoftware.UIStudio.Bar.ToolBar
    Friend WithEvents tbChartTemplate As ActiproSoftware.UIStudio.Bar.ToolBar
    Friend WithEvents sbRecentSecurities As ActiproSoftware.UIStudio.Bar.StatusBar
    Friend WithEvents sbChartTemplates As ActiproSoftware.UIStudio.Bar.StatusBar
    Friend WithEvents sbMyFavorite As ActiproSoftware.UIStudio.Bar.StatusBar
    Friend WithEvents tmrDemoSession As System.Windows.Forms.Timer
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
