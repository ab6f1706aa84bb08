Partial Class MDIParent
    Inherits System.Windows.Forms.Form

    Friend WithEvents VerticalLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ScaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ScaleTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SemiLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllDrawingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CandleVolumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EquivolumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EquivolumeShadowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KagiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PointFigureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenkoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThreeLineBreakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCandleVolume As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEquivolume As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEquivolumeShadow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKagi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPointAndFigure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRenko As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuThreeLineBreak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZoomBoxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZOOMBOX As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZOOMALL As System.Windows.Forms.ToolStripButton
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowXGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowYGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AdditionalSymbolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddIndicatorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
