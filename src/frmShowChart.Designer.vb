Partial Class frmShowChart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupAddToTemplateListCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupAddToTemplateListAddtoTemplateListBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupAddToTemplateListCommandLink As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectChangeColourBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectCommandLink11 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink15 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink19 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink18 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCreateParallelLineBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectCommandLink7 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink17 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectDecreaseWidthBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectCommandLink10 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectDeleteBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectCommandLink9 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink16 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectExtendLeftBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectCommandLink12 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectExtendRightBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectCommandLink13 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectIncreaseWidthBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectCommandLink14 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectCommandLink20 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupDeleteObjectLineParametersBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectnFibonacciExtentionToolStripMenuItemBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupDeleteObjectCommandLink8 As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim popupAddToTemplateListPopupMenu As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupDeleteObjectPopupMenu2 As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupDeleteObjectPopupMenu As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupDeleteObjectPopupMenu1 As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupDeleteObjectPopupMenu3 As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupDeleteObjectPopupMenu4 As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupSettingsPopupMenu As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupSettingsSettingsBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupSettingsCommandLink As ActiproSoftware.UIStudio.Bar.BarButtonLink
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowChart))
        Dim statusBarLabelPanel1 As ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel = New ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel
        popupDeleteObjectDeleteBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "Delete", "Delete          ", -1)
        popupDeleteObjectChangeColourBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "ChangeColour", "Change Colour", -1)
        popupDeleteObjectCreateParallelLineBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "CreateParallelLine", "Create Parallel Line", -1)
        popupDeleteObjectExtendRightBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "ExtendRight", "Extend to Right", -1)
        popupAddToTemplateListAddtoTemplateListBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupAddToTemplateList", "AddtoTemplateList", "Add Indicators and Colours to Chart Template List", -1)
        popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupAddToTemplateList", "AddThisSecuritytoFavoriteSecuritiesList", "Add This Security to Favorite Securities List", -1)
        popupDeleteObjectExtendLeftBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "ExtendLeft", "Extend to Left", -1)
        popupDeleteObjectLineParametersBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "LineParameters", "Line Parameters", -1)
        popupDeleteObjectnFibonacciExtentionToolStripMenuItemBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "nFibonacciExtentionToolStripMenuItem", "Add Fibonacci Extensions", -1)
        popupDeleteObjectIncreaseWidthBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "IncreaseWidth", "Increase Width", -1)
        popupDeleteObjectDecreaseWidthBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupDeleteObject", "DecreaseWidth", "Decrease Width", -1)
        popupSettingsSettingsBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupSettings", "Settings", "Settings", -1)
        popupDeleteObjectPopupMenu = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupMenu_4_items")
        popupDeleteObjectCommandLink9 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectDeleteBarButtonCommand)
        popupDeleteObjectCommandLink11 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectChangeColourBarButtonCommand)
        popupDeleteObjectCommandLink20 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectLineParametersBarButtonCommand)
        popupDeleteObjectCommandLink7 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectCreateParallelLineBarButtonCommand)
        popupDeleteObjectCommandLink13 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectExtendRightBarButtonCommand)
        popupDeleteObjectCommandLink12 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectExtendLeftBarButtonCommand)
        popupDeleteObjectCommandLink14 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectIncreaseWidthBarButtonCommand)
        popupDeleteObjectCommandLink10 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectDecreaseWidthBarButtonCommand)
        popupDeleteObjectPopupMenu1 = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupMenu_3_items")
        popupDeleteObjectCommandLink1 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectDeleteBarButtonCommand)
        popupDeleteObjectCommandLink15 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectChangeColourBarButtonCommand)
        popupDeleteObjectCommandLink17 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectCreateParallelLineBarButtonCommand)
        popupDeleteObjectPopupMenu3 = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupMenu_2_items")
        popupDeleteObjectCommandLink2 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectDeleteBarButtonCommand)
        popupDeleteObjectCommandLink19 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectChangeColourBarButtonCommand)
        popupDeleteObjectPopupMenu2 = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupMenu_1_item")
        popupDeleteObjectCommandLink3 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectDeleteBarButtonCommand)
        popupAddToTemplateListPopupMenu = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupMenuAddToTemplateList")
        popupAddToTemplateListCommandLink1 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand)
        popupAddToTemplateListCommandLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupAddToTemplateListAddtoTemplateListBarButtonCommand)
        popupDeleteObjectPopupMenu4 = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupMenu_5_items")
        popupDeleteObjectCommandLink16 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectDeleteBarButtonCommand)
        popupDeleteObjectCommandLink18 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectChangeColourBarButtonCommand)
        popupDeleteObjectCommandLink8 = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupDeleteObjectnFibonacciExtentionToolStripMenuItemBarButtonCommand)
        popupSettingsPopupMenu = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupMenuSettings")
        popupSettingsCommandLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupSettingsSettingsBarButtonCommand)
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.ctmDeleteObject = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteObject = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeColourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatorforTrendLine = New System.Windows.Forms.ToolStripSeparator
        Me.LineParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCreateParallelLine = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ExtendRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtendLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmDeleteSeries = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteSeries = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeColourToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateParallelLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblWorking = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pctSettings = New System.Windows.Forms.PictureBox
        Me.lblNothingToDisplay = New System.Windows.Forms.Label
        Me.lblUnableToLoadData = New System.Windows.Forms.Label
        Me.StatusBar1 = New ActiproSoftware.UIStudio.Bar.StatusBar
        Me.BarManager1 = New ActiproSoftware.UIStudio.Bar.BarManager(Me.components)
        Me.pnlTradeSimultor = New System.Windows.Forms.Panel
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnStopLoss = New System.Windows.Forms.Button
        Me.btnNextCandle = New System.Windows.Forms.Button
        Me.btnShort = New System.Windows.Forms.Button
        Me.btnBuy = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.VelriVia = New AxSTOCKCHARTXLib.AxStockChartX
        Me.cboPriceStyles = New System.Windows.Forms.ComboBox
        Me.ctmDeleteObject.SuspendLayout()
        Me.ctmDeleteSeries.SuspendLayout()
        CType(Me.pctSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTradeSimultor.SuspendLayout()
        CType(Me.VelriVia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 331)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(843, 21)
        Me.HScrollBar1.TabIndex = 3
        '
        'ctmDeleteObject
        '
        Me.ctmDeleteObject.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteObject, Me.ToolStripMenuItem1, Me.ChangeColourToolStripMenuItem, Me.mnuSeparatorforTrendLine, Me.LineParametersToolStripMenuItem, Me.ToolStripMenuItem4, Me.mnuCreateParallelLine, Me.ToolStripMenuItem3, Me.ExtendRightToolStripMenuItem, Me.ExtendLeftToolStripMenuItem})
        Me.ctmDeleteObject.Name = "ContextMenuStrip1"
        Me.ctmDeleteObject.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ctmDeleteObject.Size = New System.Drawing.Size(192, 172)
        '
        'mnuDeleteObject
        '
        Me.mnuDeleteObject.AutoSize = False
        Me.mnuDeleteObject.Image = CType(resources.GetObject("mnuDeleteObject.Image"), System.Drawing.Image)
        Me.mnuDeleteObject.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuDeleteObject.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuDeleteObject.Name = "mnuDeleteObject"
        Me.mnuDeleteObject.Size = New System.Drawing.Size(230, 24)
        Me.mnuDeleteObject.Text = "Delete"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 6)
        '
        'ChangeColourToolStripMenuItem
        '
        Me.ChangeColourToolStripMenuItem.Image = CType(resources.GetObject("ChangeColourToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChangeColourToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ChangeColourToolStripMenuItem.Name = "ChangeColourToolStripMenuItem"
        Me.ChangeColourToolStripMenuItem.Size = New System.Drawing.Size(191, 24)
        Me.ChangeColourToolStripMenuItem.Text = "Change Colour"
        '
        'mnuSeparatorforTrendLine
        '
        Me.mnuSeparatorforTrendLine.Name = "mnuSeparatorforTrendLine"
        Me.mnuSeparatorforTrendLine.Size = New System.Drawing.Size(188, 6)
        Me.mnuSeparatorforTrendLine.Visible = False
        '
        'LineParametersToolStripMenuItem
        '
        Me.LineParametersToolStripMenuItem.Name = "LineParametersToolStripMenuItem"
        Me.LineParametersToolStripMenuItem.Size = New System.Drawing.Size(191, 24)
        Me.LineParametersToolStripMenuItem.Text = "Line Parameters"
        Me.LineParametersToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(188, 6)
        Me.ToolStripMenuItem4.Visible = False
        '
        'mnuCreateParallelLine
        '
        Me.mnuCreateParallelLine.Name = "mnuCreateParallelLine"
        Me.mnuCreateParallelLine.Size = New System.Drawing.Size(191, 24)
        Me.mnuCreateParallelLine.Text = "Create Parallel Line"
        Me.mnuCreateParallelLine.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(188, 6)
        Me.ToolStripMenuItem3.Visible = False
        '
        'ExtendRightToolStripMenuItem
        '
        Me.ExtendRightToolStripMenuItem.Name = "ExtendRightToolStripMenuItem"
        Me.ExtendRightToolStripMenuItem.Size = New System.Drawing.Size(191, 24)
        Me.ExtendRightToolStripMenuItem.Text = "Extend Right"
        Me.ExtendRightToolStripMenuItem.Visible = False
        '
        'ExtendLeftToolStripMenuItem
        '
        Me.ExtendLeftToolStripMenuItem.Name = "ExtendLeftToolStripMenuItem"
        Me.ExtendLeftToolStripMenuItem.Size = New System.Drawing.Size(191, 24)
        Me.ExtendLeftToolStripMenuItem.Text = "Extend Left"
        Me.ExtendLeftToolStripMenuItem.Visible = False
        '
        'ctmDeleteSeries
        '
        Me.ctmDeleteSeries.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteSeries, Me.ToolStripMenuItem2, Me.ChangeColourToolStripMenuItem1, Me.CreateParallelLineToolStripMenuItem})
        Me.ctmDeleteSeries.Name = "ctmDeleteSeries"
        Me.ctmDeleteSeries.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ctmDeleteSeries.Size = New System.Drawing.Size(192, 82)
        '
        'mnuDeleteSeries
        '
        Me.mnuDeleteSeries.Image = CType(resources.GetObject("mnuDeleteSeries.Image"), System.Drawing.Image)
        Me.mnuDeleteSeries.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuDeleteSeries.Name = "mnuDeleteSeries"
        Me.mnuDeleteSeries.Size = New System.Drawing.Size(191, 24)
        Me.mnuDeleteSeries.Text = "Delete"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(188, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        'ChangeColourToolStripMenuItem1
        '
        Me.ChangeColourToolStripMenuItem1.Image = CType(resources.GetObject("ChangeColourToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ChangeColourToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ChangeColourToolStripMenuItem1.Name = "ChangeColourToolStripMenuItem1"
        Me.ChangeColourToolStripMenuItem1.Size = New System.Drawing.Size(191, 24)
        Me.ChangeColourToolStripMenuItem1.Text = "Change Colour"
        Me.ChangeColourToolStripMenuItem1.Visible = False
        '
        'CreateParallelLineToolStripMenuItem
        '
        Me.CreateParallelLineToolStripMenuItem.Name = "CreateParallelLineToolStripMenuItem"
        Me.CreateParallelLineToolStripMenuItem.Size = New System.Drawing.Size(191, 24)
        Me.CreateParallelLineToolStripMenuItem.Text = "Create Parallel Line"
        Me.CreateParallelLineToolStripMenuItem.Visible = False
        '
        'lblWorking
        '
        Me.lblWorking.BackColor = System.Drawing.SystemColors.Window
        Me.lblWorking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWorking.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorking.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWorking.Location = New System.Drawing.Point(0, 0)
        Me.lblWorking.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWorking.Name = "lblWorking"
        Me.lblWorking.Size = New System.Drawing.Size(843, 331)
        Me.lblWorking.TabIndex = 5
        Me.lblWorking.Text = "Loading Data...."
        Me.lblWorking.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWorking.UseWaitCursor = True
        Me.lblWorking.Visible = False
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AllowFullOpen = False
        Me.ColorDialog1.SolidColorOnly = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(13, 13)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 34)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'pctSettings
        '
        Me.pctSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pctSettings.BackColor = System.Drawing.Color.White
        Me.pctSettings.Image = CType(resources.GetObject("pctSettings.Image"), System.Drawing.Image)
        Me.pctSettings.Location = New System.Drawing.Point(803, 2)
        Me.pctSettings.Name = "pctSettings"
        Me.pctSettings.Size = New System.Drawing.Size(22, 22)
        Me.pctSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctSettings.TabIndex = 17
        Me.pctSettings.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pctSettings, "Settings")
        Me.pctSettings.Visible = False
        '
        'lblNothingToDisplay
        '
        Me.lblNothingToDisplay.BackColor = System.Drawing.SystemColors.Window
        Me.lblNothingToDisplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNothingToDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNothingToDisplay.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNothingToDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNothingToDisplay.Location = New System.Drawing.Point(0, 0)
        Me.lblNothingToDisplay.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNothingToDisplay.Name = "lblNothingToDisplay"
        Me.lblNothingToDisplay.Size = New System.Drawing.Size(843, 331)
        Me.lblNothingToDisplay.TabIndex = 9
        Me.lblNothingToDisplay.Text = "Nothing To Display...."
        Me.lblNothingToDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNothingToDisplay.Visible = False
        '
        'lblUnableToLoadData
        '
        Me.lblUnableToLoadData.BackColor = System.Drawing.SystemColors.Window
        Me.lblUnableToLoadData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnableToLoadData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnableToLoadData.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnableToLoadData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnableToLoadData.Location = New System.Drawing.Point(0, 0)
        Me.lblUnableToLoadData.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnableToLoadData.Name = "lblUnableToLoadData"
        Me.lblUnableToLoadData.Size = New System.Drawing.Size(843, 331)
        Me.lblUnableToLoadData.TabIndex = 10
        Me.lblUnableToLoadData.Text = "Unable To Load Data...."
        Me.lblUnableToLoadData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblUnableToLoadData.Visible = False
        '
        'StatusBar1
        '
        Me.StatusBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StatusBar1.GripperVisible = False
        Me.StatusBar1.Location = New System.Drawing.Point(0, 352)
        Me.StatusBar1.Name = "StatusBar1"
        statusBarLabelPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        statusBarLabelPanel1.ForeColor = System.Drawing.Color.Black
        statusBarLabelPanel1.Key = "PanelData"
        statusBarLabelPanel1.Width = 843
        Me.StatusBar1.Panels.AddRange(New ActiproSoftware.UIStudio.Bar.StatusBarPanel() {statusBarLabelPanel1})
        Me.StatusBar1.Size = New System.Drawing.Size(843, 24)
        Me.StatusBar1.TabIndex = 11
        Me.StatusBar1.TabStop = False
        Me.StatusBar1.Text = "StatusBar1"
        '
        'popupDeleteObjectDeleteBarButtonCommand
        '
        popupDeleteObjectDeleteBarButtonCommand.Image = CType(resources.GetObject("popupDeleteObjectDeleteBarButtonCommand.Image"), System.Drawing.Image)
        popupDeleteObjectDeleteBarButtonCommand.Text = "Delete          "
        popupDeleteObjectDeleteBarButtonCommand.ToolTipText = "Delete"
        '
        'popupDeleteObjectChangeColourBarButtonCommand
        '
        popupDeleteObjectChangeColourBarButtonCommand.Image = CType(resources.GetObject("popupDeleteObjectChangeColourBarButtonCommand.Image"), System.Drawing.Image)
        popupDeleteObjectChangeColourBarButtonCommand.Text = "Change Colour"
        popupDeleteObjectChangeColourBarButtonCommand.ToolTipText = "Change Colour"
        '
        'popupDeleteObjectCreateParallelLineBarButtonCommand
        '
        popupDeleteObjectCreateParallelLineBarButtonCommand.Image = CType(resources.GetObject("popupDeleteObjectCreateParallelLineBarButtonCommand.Image"), System.Drawing.Image)
        popupDeleteObjectCreateParallelLineBarButtonCommand.Text = "Create Parallel Line"
        '
        'popupDeleteObjectExtendRightBarButtonCommand
        '
        popupDeleteObjectExtendRightBarButtonCommand.Image = CType(resources.GetObject("popupDeleteObjectExtendRightBarButtonCommand.Image"), System.Drawing.Image)
        popupDeleteObjectExtendRightBarButtonCommand.Text = "Extend to Right"
        '
        'popupAddToTemplateListAddtoTemplateListBarButtonCommand
        '
        popupAddToTemplateListAddtoTemplateListBarButtonCommand.Image = CType(resources.GetObject("popupAddToTemplateListAddtoTemplateListBarButtonCommand.Image"), System.Drawing.Image)
        popupAddToTemplateListAddtoTemplateListBarButtonCommand.Text = "Add Indicators and Colours to Chart Template List"
        popupAddToTemplateListAddtoTemplateListBarButtonCommand.ToolTipText = "Add Indicators and Colours to Chart Template List"
        '
        'popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand
        '
        popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand.Image = CType(resources.GetObject("popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand.Image"), System.Drawing.Image)
        popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand.Text = "Add This Security to Favorite Securities List"
        popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand.ToolTipText = "Add This Security to Favorite Securities List"
        '
        'popupDeleteObjectExtendLeftBarButtonCommand
        '
        popupDeleteObjectExtendLeftBarButtonCommand.Image = CType(resources.GetObject("popupDeleteObjectExtendLeftBarButtonCommand.Image"), System.Drawing.Image)
        popupDeleteObjectExtendLeftBarButtonCommand.Text = "Extend to Left"
        '
        'popupDeleteObjectLineParametersBarButtonCommand
        '
        popupDeleteObjectLineParametersBarButtonCommand.Text = "Line Parameters"
        '
        'popupDeleteObjectnFibonacciExtentionToolStripMenuItemBarButtonCommand
        '
        popupDeleteObjectnFibonacciExtentionToolStripMenuItemBarButtonCommand.Image = CType(resources.GetObject("popupDeleteObjectnFibonacciExtentionToolStripMenuItemBarButtonCommand.Image"), System.Drawing.Image)
        popupDeleteObjectnFibonacciExtentionToolStripMenuItemBarButtonCommand.Text = "Add Fibonacci Extensions"
        '
        'popupDeleteObjectIncreaseWidthBarButtonCommand
        '
        popupDeleteObjectIncreaseWidthBarButtonCommand.Text = "Increase Width"
        '
        'popupDeleteObjectDecreaseWidthBarButtonCommand
        '
        popupDeleteObjectDecreaseWidthBarButtonCommand.Text = "Decrease Width"
        '
        'popupSettingsSettingsBarButtonCommand
        '
        popupSettingsSettingsBarButtonCommand.Text = "Settings"
        '
        'BarManager1
        '
        Me.BarManager1.Commands.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommand() {popupDeleteObjectDeleteBarButtonCommand, popupDeleteObjectChangeColourBarButtonCommand, popupDeleteObjectCreateParallelLineBarButtonCommand, popupDeleteObjectExtendRightBarButtonCommand, popupAddToTemplateListAddtoTemplateListBarButtonCommand, popupAddToTemplateListAddThisSecuritytoFavoriteSecuritiesListBarButtonCommand, popupDeleteObjectExtendLeftBarButtonCommand, popupDeleteObjectLineParametersBarButtonCommand, popupDeleteObjectnFibonacciExtentionToolStripMenuItemBarButtonCommand, popupDeleteObjectIncreaseWidthBarButtonCommand, popupDeleteObjectDecreaseWidthBarButtonCommand, popupSettingsSettingsBarButtonCommand})
        '
        'popupDeleteObjectCommandLink11
        '
        popupDeleteObjectCommandLink11.BeginAGroup = True
        '
        'popupDeleteObjectCommandLink7
        '
        popupDeleteObjectCommandLink20.BeginAGroup = True
        popupDeleteObjectCommandLink7.BeginAGroup = True
        '
        'popupDeleteObjectCommandLink13
        '
        popupDeleteObjectCommandLink13.BeginAGroup = True
        '
        'popupDeleteObjectCommandLink14
        '
        popupDeleteObjectCommandLink14.BeginAGroup = True
        '
        'popupDeleteObjectPopupMenu
        '
        popupDeleteObjectPopupMenu.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupDeleteObjectCommandLink9, popupDeleteObjectCommandLink11, popupDeleteObjectCommandLink20, popupDeleteObjectCommandLink7, popupDeleteObjectCommandLink13, popupDeleteObjectCommandLink12, popupDeleteObjectCommandLink14, popupDeleteObjectCommandLink10})
        '
        'popupDeleteObjectCommandLink15
        '
        popupDeleteObjectCommandLink15.BeginAGroup = True
        '
        'popupDeleteObjectCommandLink17
        '
        popupDeleteObjectCommandLink17.BeginAGroup = True
        '
        'popupDeleteObjectPopupMenu1
        '
        popupDeleteObjectPopupMenu1.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupDeleteObjectCommandLink1, popupDeleteObjectCommandLink15, popupDeleteObjectCommandLink17})
        '
        'popupDeleteObjectCommandLink19
        '
        popupDeleteObjectCommandLink19.BeginAGroup = True
        '
        'popupDeleteObjectPopupMenu3
        '
        popupDeleteObjectPopupMenu3.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupDeleteObjectCommandLink2, popupDeleteObjectCommandLink19})
        '
        'popupDeleteObjectPopupMenu2
        '
        popupDeleteObjectPopupMenu2.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupDeleteObjectCommandLink3})
        '
        'popupAddToTemplateListCommandLink
        '
        popupAddToTemplateListCommandLink.BeginAGroup = True
        '
        'popupAddToTemplateListPopupMenu
        '
        popupAddToTemplateListPopupMenu.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupAddToTemplateListCommandLink1, popupAddToTemplateListCommandLink})
        '
        'popupDeleteObjectCommandLink18
        '
        popupDeleteObjectCommandLink18.BeginAGroup = True
        '
        'popupDeleteObjectCommandLink8
        '
        popupDeleteObjectCommandLink8.BeginAGroup = True
        '
        'popupDeleteObjectPopupMenu4
        '
        popupDeleteObjectPopupMenu4.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupDeleteObjectCommandLink16, popupDeleteObjectCommandLink18, popupDeleteObjectCommandLink8})
        '
        'popupSettingsPopupMenu
        '
        popupSettingsPopupMenu.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupSettingsCommandLink})
        Me.BarManager1.PopupMenus.Add(popupDeleteObjectPopupMenu)
        Me.BarManager1.PopupMenus.Add(popupDeleteObjectPopupMenu1)
        Me.BarManager1.PopupMenus.Add(popupDeleteObjectPopupMenu3)
        Me.BarManager1.PopupMenus.Add(popupDeleteObjectPopupMenu2)
        Me.BarManager1.PopupMenus.Add(popupAddToTemplateListPopupMenu)
        Me.BarManager1.PopupMenus.Add(popupDeleteObjectPopupMenu4)
        Me.BarManager1.PopupMenus.Add(popupSettingsPopupMenu)
        '
        'pnlTradeSimultor
        '
        Me.pnlTradeSimultor.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTradeSimultor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTradeSimultor.Controls.Add(Me.btnExit)
        Me.pnlTradeSimultor.Controls.Add(Me.btnStopLoss)
        Me.pnlTradeSimultor.Controls.Add(Me.btnNextCandle)
        Me.pnlTradeSimultor.Controls.Add(Me.btnShort)
        Me.pnlTradeSimultor.Controls.Add(Me.btnBuy)
        Me.pnlTradeSimultor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTradeSimultor.Location = New System.Drawing.Point(0, 376)
        Me.pnlTradeSimultor.Name = "pnlTradeSimultor"
        Me.pnlTradeSimultor.Size = New System.Drawing.Size(843, 29)
        Me.pnlTradeSimultor.TabIndex = 12
        Me.pnlTradeSimultor.Visible = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.Location = New System.Drawing.Point(1, 1)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(165, 25)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        Me.btnExit.Visible = False
        '
        'btnStopLoss
        '
        Me.btnStopLoss.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStopLoss.FlatAppearance.BorderSize = 0
        Me.btnStopLoss.Location = New System.Drawing.Point(165, 1)
        Me.btnStopLoss.Name = "btnStopLoss"
        Me.btnStopLoss.Size = New System.Drawing.Size(165, 25)
        Me.btnStopLoss.TabIndex = 3
        Me.btnStopLoss.Text = "STOP-LOSS"
        Me.btnStopLoss.UseVisualStyleBackColor = True
        Me.btnStopLoss.Visible = False
        '
        'btnNextCandle
        '
        Me.btnNextCandle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNextCandle.Location = New System.Drawing.Point(675, 1)
        Me.btnNextCandle.Name = "btnNextCandle"
        Me.btnNextCandle.Size = New System.Drawing.Size(165, 25)
        Me.btnNextCandle.TabIndex = 2
        Me.btnNextCandle.Text = "Show Next Day"
        Me.btnNextCandle.UseVisualStyleBackColor = True
        '
        'btnShort
        '
        Me.btnShort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnShort.FlatAppearance.BorderSize = 0
        Me.btnShort.ForeColor = System.Drawing.Color.Red
        Me.btnShort.Location = New System.Drawing.Point(165, 1)
        Me.btnShort.Name = "btnShort"
        Me.btnShort.Size = New System.Drawing.Size(165, 25)
        Me.btnShort.TabIndex = 1
        Me.btnShort.Text = "SHORT"
        Me.btnShort.UseVisualStyleBackColor = True
        '
        'btnBuy
        '
        Me.btnBuy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBuy.FlatAppearance.BorderSize = 0
        Me.btnBuy.ForeColor = System.Drawing.Color.Green
        Me.btnBuy.Location = New System.Drawing.Point(1, 1)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(165, 25)
        Me.btnBuy.TabIndex = 0
        Me.btnBuy.Text = "BUY"
        Me.btnBuy.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'VelriVia
        '
        Me.VelriVia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VelriVia.Enabled = True
        Me.VelriVia.Location = New System.Drawing.Point(0, 0)
        Me.VelriVia.Margin = New System.Windows.Forms.Padding(4)
        Me.VelriVia.Name = "VelriVia"
        Me.VelriVia.OcxState = CType(resources.GetObject("VelriVia.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VelriVia.Size = New System.Drawing.Size(843, 331)
        Me.VelriVia.TabIndex = 8
        '
        'cboPriceStyles
        '
        Me.cboPriceStyles.BackColor = System.Drawing.SystemColors.Window
        Me.cboPriceStyles.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPriceStyles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceStyles.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPriceStyles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPriceStyles.ItemHeight = 14
        Me.cboPriceStyles.Location = New System.Drawing.Point(43, 25)
        Me.cboPriceStyles.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPriceStyles.Name = "cboPriceStyles"
        Me.cboPriceStyles.Size = New System.Drawing.Size(125, 22)
        Me.cboPriceStyles.TabIndex = 18
        Me.cboPriceStyles.Visible = False
        '
        'frmShowChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(843, 405)
        Me.Controls.Add(Me.cboPriceStyles)
        Me.Controls.Add(Me.pctSettings)
        Me.Controls.Add(Me.lblWorking)
        Me.Controls.Add(Me.lblNothingToDisplay)
        Me.Controls.Add(Me.lblUnableToLoadData)
        Me.Controls.Add(Me.VelriVia)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.pnlTradeSimultor)
        Me.Controls.Add(Me.Button1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmShowChart"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.ctmDeleteObject.ResumeLayout(False)
        Me.ctmDeleteSeries.ResumeLayout(False)
        CType(Me.pctSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTradeSimultor.ResumeLayout(False)
        CType(Me.VelriVia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
