Partial Class frmShowChart
    Inherits System.Windows.Forms.Form

    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents ctmDeleteObject As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteObject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmDeleteSeries As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteSeries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblWorking As System.Windows.Forms.Label
    Friend WithEvents mnuSeparatorforTrendLine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCreateParallelLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateParallelLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtendRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ChangeColourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChangeColourToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ExtendLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VelriVia As AxSTOCKCHARTXLib.AxStockChartX
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LineParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblNothingToDisplay As System.Windows.Forms.Label
    Friend WithEvents lblUnableToLoadData As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As ActiproSoftware.UIStudio.Bar.StatusBar
    Friend WithEvents BarManager1 As ActiproSoftware.UIStudio.Bar.BarManager
    Friend WithEvents pnlTradeSimultor As System.Windows.Forms.Panel
    Friend WithEvents btnNextCandle As System.Windows.Forms.Button
    Friend WithEvents btnShort As System.Windows.Forms.Button
    Friend WithEvents btnBuy As System.Windows.Forms.Button
    Friend WithEvents btnStopLoss As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents pctSettings As System.Windows.Forms.PictureBox
    Public WithEvents cboPriceStyles As System.Windows.Forms.ComboBox
End Class
