<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPanelHolder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbLocation_3 = New System.Windows.Forms.ComboBox
        Me.lblLocation_3 = New System.Windows.Forms.Label
        Me.cmbSource2_1 = New System.Windows.Forms.ComboBox
        Me.lblSource2_1 = New System.Windows.Forms.Label
        Me.cmbSource_1 = New System.Windows.Forms.ComboBox
        Me.lblSource_1 = New System.Windows.Forms.Label
        Me.cmbPointPercent_1 = New System.Windows.Forms.ComboBox
        Me.lblPointPercent_1 = New System.Windows.Forms.Label
        Me.nLongTerm_1 = New System.Windows.Forms.NumericUpDown
        Me.lblLongTerm_1 = New System.Windows.Forms.Label
        Me.nSortTerm_1 = New System.Windows.Forms.NumericUpDown
        Me.lblSortTerm_1 = New System.Windows.Forms.Label
        Me.pctnMaxAF_1 = New System.Windows.Forms.PictureBox
        Me.pctnPeriods_1 = New System.Windows.Forms.PictureBox
        Me.pctnMinAF_1 = New System.Windows.Forms.PictureBox
        Me.nMaxAF_1 = New System.Windows.Forms.NumericUpDown
        Me.lblMaxAF_1 = New System.Windows.Forms.Label
        Me.nMinAF_1 = New System.Windows.Forms.NumericUpDown
        Me.lblMinAF_1 = New System.Windows.Forms.Label
        Me.nPeriods_1 = New System.Windows.Forms.NumericUpDown
        Me.lblPeriods_1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pctlblMinAF_1 = New System.Windows.Forms.PictureBox
        Me.pctlblPeriods_1 = New System.Windows.Forms.PictureBox
        Me.pctlblMaxAF_1 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pctnPeriods_2 = New System.Windows.Forms.PictureBox
        Me.nR2Scale_2 = New System.Windows.Forms.NumericUpDown
        Me.lblR2Scale_2 = New System.Windows.Forms.Label
        Me.nBarHistory_2 = New System.Windows.Forms.NumericUpDown
        Me.lblBarHistory_2 = New System.Windows.Forms.Label
        Me.pctcmbSource_2 = New System.Windows.Forms.PictureBox
        Me.pctcmbLinear_2 = New System.Windows.Forms.PictureBox
        Me.pctcmbLocation_2 = New System.Windows.Forms.PictureBox
        Me.nSTDDEVShift_2 = New System.Windows.Forms.NumericUpDown
        Me.lblSTDDEVShift_2 = New System.Windows.Forms.Label
        Me.cmbLinear_2 = New System.Windows.Forms.ComboBox
        Me.lblLinear_2 = New System.Windows.Forms.Label
        Me.cmbLocation_2 = New System.Windows.Forms.ComboBox
        Me.lblLocation_2 = New System.Windows.Forms.Label
        Me.lblMethod_2 = New System.Windows.Forms.Label
        Me.cmbSource_2 = New System.Windows.Forms.ComboBox
        Me.lblSource_2 = New System.Windows.Forms.Label
        Me.nPeriods_2 = New System.Windows.Forms.NumericUpDown
        Me.lblPeriods_2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pctcmbMethod_2 = New System.Windows.Forms.PictureBox
        Me.cmbMethod_2 = New System.Windows.Forms.ComboBox
        Me.pctlblLinear_2 = New System.Windows.Forms.PictureBox
        Me.pctlblLocation_2 = New System.Windows.Forms.PictureBox
        Me.pctlblMethod_2 = New System.Windows.Forms.PictureBox
        Me.pctlblSource_2 = New System.Windows.Forms.PictureBox
        Me.pctlblPeriods_2 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblMethod_3 = New System.Windows.Forms.Label
        Me.cmbMethod_3 = New System.Windows.Forms.ComboBox
        Me.nCycle3_3 = New System.Windows.Forms.NumericUpDown
        Me.lblCycle3_3 = New System.Windows.Forms.Label
        Me.nCycle2_3 = New System.Windows.Forms.NumericUpDown
        Me.lblCycle2_3 = New System.Windows.Forms.Label
        Me.nCycle1_3 = New System.Windows.Forms.NumericUpDown
        Me.lblCycle1_3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblDMethod_5 = New System.Windows.Forms.Label
        Me.lblMethod_5 = New System.Windows.Forms.Label
        Me.cmbDMethod_5 = New System.Windows.Forms.ComboBox
        Me.cmbMethod_5 = New System.Windows.Forms.ComboBox
        Me.nDPeriods_5 = New System.Windows.Forms.NumericUpDown
        Me.lblDPeriods_5 = New System.Windows.Forms.Label
        Me.nKDBLSmoothing_5 = New System.Windows.Forms.NumericUpDown
        Me.lblKDBLSmoothing_5 = New System.Windows.Forms.Label
        Me.nKSmoothing_5 = New System.Windows.Forms.NumericUpDown
        Me.lblKSmoothing_5 = New System.Windows.Forms.Label
        Me.nKPeriods_5 = New System.Windows.Forms.NumericUpDown
        Me.lblKPeriods_5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.nLongTerm_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nSortTerm_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctnMaxAF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctnPeriods_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctnMinAF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMaxAF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMinAF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nPeriods_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlblMinAF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlblPeriods_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlblMaxAF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.pctnPeriods_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nR2Scale_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nBarHistory_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctcmbSource_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctcmbLinear_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctcmbLocation_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nSTDDEVShift_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nPeriods_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctcmbMethod_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlblLinear_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlblLocation_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlblMethod_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlblSource_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctlblPeriods_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.nCycle3_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nCycle2_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nCycle1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.nDPeriods_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nKDBLSmoothing_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nKSmoothing_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nKPeriods_5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbLocation_3)
        Me.Panel1.Controls.Add(Me.lblLocation_3)
        Me.Panel1.Controls.Add(Me.cmbSource2_1)
        Me.Panel1.Controls.Add(Me.lblSource2_1)
        Me.Panel1.Controls.Add(Me.cmbSource_1)
        Me.Panel1.Controls.Add(Me.lblSource_1)
        Me.Panel1.Controls.Add(Me.cmbPointPercent_1)
        Me.Panel1.Controls.Add(Me.lblPointPercent_1)
        Me.Panel1.Controls.Add(Me.nLongTerm_1)
        Me.Panel1.Controls.Add(Me.lblLongTerm_1)
        Me.Panel1.Controls.Add(Me.nSortTerm_1)
        Me.Panel1.Controls.Add(Me.lblSortTerm_1)
        Me.Panel1.Controls.Add(Me.pctnMaxAF_1)
        Me.Panel1.Controls.Add(Me.pctnPeriods_1)
        Me.Panel1.Controls.Add(Me.pctnMinAF_1)
        Me.Panel1.Controls.Add(Me.nMaxAF_1)
        Me.Panel1.Controls.Add(Me.lblMaxAF_1)
        Me.Panel1.Controls.Add(Me.nMinAF_1)
        Me.Panel1.Controls.Add(Me.lblMinAF_1)
        Me.Panel1.Controls.Add(Me.nPeriods_1)
        Me.Panel1.Controls.Add(Me.lblPeriods_1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.pctlblMinAF_1)
        Me.Panel1.Controls.Add(Me.pctlblPeriods_1)
        Me.Panel1.Controls.Add(Me.pctlblMaxAF_1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(389, 192)
        Me.Panel1.TabIndex = 8
        '
        'cmbLocation_3
        '
        Me.cmbLocation_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation_3.FormattingEnabled = True
        Me.cmbLocation_3.Items.AddRange(New Object() {"Main Panel", "Separate Panel"})
        Me.cmbLocation_3.Location = New System.Drawing.Point(179, 162)
        Me.cmbLocation_3.Name = "cmbLocation_3"
        Me.cmbLocation_3.Size = New System.Drawing.Size(193, 22)
        Me.cmbLocation_3.TabIndex = 44
        Me.cmbLocation_3.Visible = False
        '
        'lblLocation_3
        '
        Me.lblLocation_3.AutoSize = True
        Me.lblLocation_3.Location = New System.Drawing.Point(15, 166)
        Me.lblLocation_3.Name = "lblLocation_3"
        Me.lblLocation_3.Size = New System.Drawing.Size(60, 14)
        Me.lblLocation_3.TabIndex = 45
        Me.lblLocation_3.Text = "Location"
        Me.lblLocation_3.Visible = False
        '
        'cmbSource2_1
        '
        Me.cmbSource2_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSource2_1.FormattingEnabled = True
        Me.cmbSource2_1.Items.AddRange(New Object() {"Open", "High", "Low", "Close"})
        Me.cmbSource2_1.Location = New System.Drawing.Point(193, 86)
        Me.cmbSource2_1.Name = "cmbSource2_1"
        Me.cmbSource2_1.Size = New System.Drawing.Size(193, 22)
        Me.cmbSource2_1.TabIndex = 42
        Me.cmbSource2_1.Visible = False
        '
        'lblSource2_1
        '
        Me.lblSource2_1.AutoSize = True
        Me.lblSource2_1.Location = New System.Drawing.Point(35, 90)
        Me.lblSource2_1.Name = "lblSource2_1"
        Me.lblSource2_1.Size = New System.Drawing.Size(50, 14)
        Me.lblSource2_1.TabIndex = 43
        Me.lblSource2_1.Text = "Source"
        Me.lblSource2_1.Visible = False
        '
        'cmbSource_1
        '
        Me.cmbSource_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSource_1.FormattingEnabled = True
        Me.cmbSource_1.Items.AddRange(New Object() {"Open", "High", "Low", "Close"})
        Me.cmbSource_1.Location = New System.Drawing.Point(193, 56)
        Me.cmbSource_1.Name = "cmbSource_1"
        Me.cmbSource_1.Size = New System.Drawing.Size(193, 22)
        Me.cmbSource_1.TabIndex = 40
        Me.cmbSource_1.Visible = False
        '
        'lblSource_1
        '
        Me.lblSource_1.AutoSize = True
        Me.lblSource_1.Location = New System.Drawing.Point(35, 60)
        Me.lblSource_1.Name = "lblSource_1"
        Me.lblSource_1.Size = New System.Drawing.Size(50, 14)
        Me.lblSource_1.TabIndex = 41
        Me.lblSource_1.Text = "Source"
        Me.lblSource_1.Visible = False
        '
        'cmbPointPercent_1
        '
        Me.cmbPointPercent_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPointPercent_1.FormattingEnabled = True
        Me.cmbPointPercent_1.Items.AddRange(New Object() {"Point", "Percent"})
        Me.cmbPointPercent_1.Location = New System.Drawing.Point(193, 116)
        Me.cmbPointPercent_1.Name = "cmbPointPercent_1"
        Me.cmbPointPercent_1.Size = New System.Drawing.Size(193, 22)
        Me.cmbPointPercent_1.TabIndex = 38
        Me.cmbPointPercent_1.Visible = False
        '
        'lblPointPercent_1
        '
        Me.lblPointPercent_1.AutoSize = True
        Me.lblPointPercent_1.Location = New System.Drawing.Point(35, 120)
        Me.lblPointPercent_1.Name = "lblPointPercent_1"
        Me.lblPointPercent_1.Size = New System.Drawing.Size(40, 14)
        Me.lblPointPercent_1.TabIndex = 39
        Me.lblPointPercent_1.Text = "Scale"
        Me.lblPointPercent_1.Visible = False
        '
        'nLongTerm_1
        '
        Me.nLongTerm_1.Location = New System.Drawing.Point(178, 135)
        Me.nLongTerm_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nLongTerm_1.Name = "nLongTerm_1"
        Me.nLongTerm_1.Size = New System.Drawing.Size(193, 22)
        Me.nLongTerm_1.TabIndex = 36
        Me.nLongTerm_1.Value = New Decimal(New Integer() {21, 0, 0, 0})
        Me.nLongTerm_1.Visible = False
        '
        'lblLongTerm_1
        '
        Me.lblLongTerm_1.AutoSize = True
        Me.lblLongTerm_1.Location = New System.Drawing.Point(14, 138)
        Me.lblLongTerm_1.Name = "lblLongTerm_1"
        Me.lblLongTerm_1.Size = New System.Drawing.Size(72, 14)
        Me.lblLongTerm_1.TabIndex = 37
        Me.lblLongTerm_1.Text = "Long Term"
        Me.lblLongTerm_1.Visible = False
        '
        'nSortTerm_1
        '
        Me.nSortTerm_1.Location = New System.Drawing.Point(178, 106)
        Me.nSortTerm_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nSortTerm_1.Name = "nSortTerm_1"
        Me.nSortTerm_1.Size = New System.Drawing.Size(193, 22)
        Me.nSortTerm_1.TabIndex = 34
        Me.nSortTerm_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nSortTerm_1.Visible = False
        '
        'lblSortTerm_1
        '
        Me.lblSortTerm_1.AutoSize = True
        Me.lblSortTerm_1.Location = New System.Drawing.Point(14, 109)
        Me.lblSortTerm_1.Name = "lblSortTerm_1"
        Me.lblSortTerm_1.Size = New System.Drawing.Size(67, 14)
        Me.lblSortTerm_1.TabIndex = 35
        Me.lblSortTerm_1.Text = "Sort Term"
        Me.lblSortTerm_1.Visible = False
        '
        'pctnMaxAF_1
        '
        Me.pctnMaxAF_1.Location = New System.Drawing.Point(178, 76)
        Me.pctnMaxAF_1.Name = "pctnMaxAF_1"
        Me.pctnMaxAF_1.Size = New System.Drawing.Size(62, 24)
        Me.pctnMaxAF_1.TabIndex = 32
        Me.pctnMaxAF_1.TabStop = False
        Me.pctnMaxAF_1.Visible = False
        '
        'pctnPeriods_1
        '
        Me.pctnPeriods_1.Location = New System.Drawing.Point(178, 17)
        Me.pctnPeriods_1.Name = "pctnPeriods_1"
        Me.pctnPeriods_1.Size = New System.Drawing.Size(62, 24)
        Me.pctnPeriods_1.TabIndex = 30
        Me.pctnPeriods_1.TabStop = False
        Me.pctnPeriods_1.Visible = False
        '
        'pctnMinAF_1
        '
        Me.pctnMinAF_1.Location = New System.Drawing.Point(178, 47)
        Me.pctnMinAF_1.Name = "pctnMinAF_1"
        Me.pctnMinAF_1.Size = New System.Drawing.Size(62, 24)
        Me.pctnMinAF_1.TabIndex = 28
        Me.pctnMinAF_1.TabStop = False
        Me.pctnMinAF_1.Visible = False
        '
        'nMaxAF_1
        '
        Me.nMaxAF_1.DecimalPlaces = 2
        Me.nMaxAF_1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nMaxAF_1.Location = New System.Drawing.Point(178, 76)
        Me.nMaxAF_1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nMaxAF_1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nMaxAF_1.Name = "nMaxAF_1"
        Me.nMaxAF_1.Size = New System.Drawing.Size(193, 22)
        Me.nMaxAF_1.TabIndex = 26
        Me.nMaxAF_1.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.nMaxAF_1.Visible = False
        '
        'lblMaxAF_1
        '
        Me.lblMaxAF_1.AutoSize = True
        Me.lblMaxAF_1.Location = New System.Drawing.Point(14, 79)
        Me.lblMaxAF_1.Name = "lblMaxAF_1"
        Me.lblMaxAF_1.Size = New System.Drawing.Size(84, 14)
        Me.lblMaxAF_1.TabIndex = 27
        Me.lblMaxAF_1.Text = "Maximum AF"
        Me.lblMaxAF_1.Visible = False
        '
        'nMinAF_1
        '
        Me.nMinAF_1.DecimalPlaces = 2
        Me.nMinAF_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nMinAF_1.Location = New System.Drawing.Point(178, 47)
        Me.nMinAF_1.Maximum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nMinAF_1.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nMinAF_1.Name = "nMinAF_1"
        Me.nMinAF_1.Size = New System.Drawing.Size(193, 22)
        Me.nMinAF_1.TabIndex = 24
        Me.nMinAF_1.Value = New Decimal(New Integer() {2, 0, 0, 131072})
        Me.nMinAF_1.Visible = False
        '
        'lblMinAF_1
        '
        Me.lblMinAF_1.AutoSize = True
        Me.lblMinAF_1.Location = New System.Drawing.Point(14, 50)
        Me.lblMinAF_1.Name = "lblMinAF_1"
        Me.lblMinAF_1.Size = New System.Drawing.Size(80, 14)
        Me.lblMinAF_1.TabIndex = 25
        Me.lblMinAF_1.Text = "Minimum AF"
        Me.lblMinAF_1.Visible = False
        '
        'nPeriods_1
        '
        Me.nPeriods_1.Location = New System.Drawing.Point(178, 17)
        Me.nPeriods_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nPeriods_1.Name = "nPeriods_1"
        Me.nPeriods_1.Size = New System.Drawing.Size(193, 22)
        Me.nPeriods_1.TabIndex = 2
        Me.nPeriods_1.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'lblPeriods_1
        '
        Me.lblPeriods_1.AutoSize = True
        Me.lblPeriods_1.Location = New System.Drawing.Point(14, 20)
        Me.lblPeriods_1.Name = "lblPeriods_1"
        Me.lblPeriods_1.Size = New System.Drawing.Size(54, 14)
        Me.lblPeriods_1.TabIndex = 1
        Me.lblPeriods_1.Text = "Periods"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Panel1"
        Me.Label1.Visible = False
        '
        'pctlblMinAF_1
        '
        Me.pctlblMinAF_1.Location = New System.Drawing.Point(14, 50)
        Me.pctlblMinAF_1.Name = "pctlblMinAF_1"
        Me.pctlblMinAF_1.Size = New System.Drawing.Size(76, 16)
        Me.pctlblMinAF_1.TabIndex = 29
        Me.pctlblMinAF_1.TabStop = False
        Me.pctlblMinAF_1.Visible = False
        '
        'pctlblPeriods_1
        '
        Me.pctlblPeriods_1.Location = New System.Drawing.Point(14, 20)
        Me.pctlblPeriods_1.Name = "pctlblPeriods_1"
        Me.pctlblPeriods_1.Size = New System.Drawing.Size(76, 16)
        Me.pctlblPeriods_1.TabIndex = 31
        Me.pctlblPeriods_1.TabStop = False
        Me.pctlblPeriods_1.Visible = False
        '
        'pctlblMaxAF_1
        '
        Me.pctlblMaxAF_1.Location = New System.Drawing.Point(14, 79)
        Me.pctlblMaxAF_1.Name = "pctlblMaxAF_1"
        Me.pctlblMaxAF_1.Size = New System.Drawing.Size(76, 16)
        Me.pctlblMaxAF_1.TabIndex = 33
        Me.pctlblMaxAF_1.TabStop = False
        Me.pctlblMaxAF_1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pctnPeriods_2)
        Me.Panel2.Controls.Add(Me.nR2Scale_2)
        Me.Panel2.Controls.Add(Me.lblR2Scale_2)
        Me.Panel2.Controls.Add(Me.nBarHistory_2)
        Me.Panel2.Controls.Add(Me.lblBarHistory_2)
        Me.Panel2.Controls.Add(Me.pctcmbSource_2)
        Me.Panel2.Controls.Add(Me.pctcmbLinear_2)
        Me.Panel2.Controls.Add(Me.pctcmbLocation_2)
        Me.Panel2.Controls.Add(Me.nSTDDEVShift_2)
        Me.Panel2.Controls.Add(Me.lblSTDDEVShift_2)
        Me.Panel2.Controls.Add(Me.cmbLinear_2)
        Me.Panel2.Controls.Add(Me.lblLinear_2)
        Me.Panel2.Controls.Add(Me.cmbLocation_2)
        Me.Panel2.Controls.Add(Me.lblLocation_2)
        Me.Panel2.Controls.Add(Me.lblMethod_2)
        Me.Panel2.Controls.Add(Me.cmbSource_2)
        Me.Panel2.Controls.Add(Me.lblSource_2)
        Me.Panel2.Controls.Add(Me.nPeriods_2)
        Me.Panel2.Controls.Add(Me.lblPeriods_2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.pctcmbMethod_2)
        Me.Panel2.Controls.Add(Me.cmbMethod_2)
        Me.Panel2.Controls.Add(Me.pctlblLinear_2)
        Me.Panel2.Controls.Add(Me.pctlblLocation_2)
        Me.Panel2.Controls.Add(Me.pctlblMethod_2)
        Me.Panel2.Controls.Add(Me.pctlblSource_2)
        Me.Panel2.Controls.Add(Me.pctlblPeriods_2)
        Me.Panel2.Location = New System.Drawing.Point(12, 196)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(389, 192)
        Me.Panel2.TabIndex = 9
        '
        'pctnPeriods_2
        '
        Me.pctnPeriods_2.Location = New System.Drawing.Point(178, 17)
        Me.pctnPeriods_2.Name = "pctnPeriods_2"
        Me.pctnPeriods_2.Size = New System.Drawing.Size(62, 24)
        Me.pctnPeriods_2.TabIndex = 24
        Me.pctnPeriods_2.TabStop = False
        Me.pctnPeriods_2.Visible = False
        '
        'nR2Scale_2
        '
        Me.nR2Scale_2.DecimalPlaces = 2
        Me.nR2Scale_2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.nR2Scale_2.Location = New System.Drawing.Point(196, 119)
        Me.nR2Scale_2.Maximum = New Decimal(New Integer() {80, 0, 0, 131072})
        Me.nR2Scale_2.Minimum = New Decimal(New Integer() {50, 0, 0, 131072})
        Me.nR2Scale_2.Name = "nR2Scale_2"
        Me.nR2Scale_2.Size = New System.Drawing.Size(193, 22)
        Me.nR2Scale_2.TabIndex = 22
        Me.nR2Scale_2.Value = New Decimal(New Integer() {65, 0, 0, 131072})
        Me.nR2Scale_2.Visible = False
        '
        'lblR2Scale_2
        '
        Me.lblR2Scale_2.AutoSize = True
        Me.lblR2Scale_2.Location = New System.Drawing.Point(38, 122)
        Me.lblR2Scale_2.Name = "lblR2Scale_2"
        Me.lblR2Scale_2.Size = New System.Drawing.Size(60, 14)
        Me.lblR2Scale_2.TabIndex = 23
        Me.lblR2Scale_2.Text = "R2 Scale"
        Me.lblR2Scale_2.Visible = False
        '
        'nBarHistory_2
        '
        Me.nBarHistory_2.Location = New System.Drawing.Point(196, 90)
        Me.nBarHistory_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nBarHistory_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nBarHistory_2.Name = "nBarHistory_2"
        Me.nBarHistory_2.Size = New System.Drawing.Size(193, 22)
        Me.nBarHistory_2.TabIndex = 20
        Me.nBarHistory_2.Value = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nBarHistory_2.Visible = False
        '
        'lblBarHistory_2
        '
        Me.lblBarHistory_2.AutoSize = True
        Me.lblBarHistory_2.Location = New System.Drawing.Point(38, 93)
        Me.lblBarHistory_2.Name = "lblBarHistory_2"
        Me.lblBarHistory_2.Size = New System.Drawing.Size(76, 14)
        Me.lblBarHistory_2.TabIndex = 21
        Me.lblBarHistory_2.Text = "Bar History"
        Me.lblBarHistory_2.Visible = False
        '
        'pctcmbSource_2
        '
        Me.pctcmbSource_2.Location = New System.Drawing.Point(178, 46)
        Me.pctcmbSource_2.Name = "pctcmbSource_2"
        Me.pctcmbSource_2.Size = New System.Drawing.Size(62, 24)
        Me.pctcmbSource_2.TabIndex = 18
        Me.pctcmbSource_2.TabStop = False
        Me.pctcmbSource_2.Visible = False
        '
        'pctcmbLinear_2
        '
        Me.pctcmbLinear_2.Location = New System.Drawing.Point(178, 136)
        Me.pctcmbLinear_2.Name = "pctcmbLinear_2"
        Me.pctcmbLinear_2.Size = New System.Drawing.Size(62, 24)
        Me.pctcmbLinear_2.TabIndex = 14
        Me.pctcmbLinear_2.TabStop = False
        Me.pctcmbLinear_2.Visible = False
        '
        'pctcmbLocation_2
        '
        Me.pctcmbLocation_2.Location = New System.Drawing.Point(178, 106)
        Me.pctcmbLocation_2.Name = "pctcmbLocation_2"
        Me.pctcmbLocation_2.Size = New System.Drawing.Size(62, 24)
        Me.pctcmbLocation_2.TabIndex = 13
        Me.pctcmbLocation_2.TabStop = False
        Me.pctcmbLocation_2.Visible = False
        '
        'nSTDDEVShift_2
        '
        Me.nSTDDEVShift_2.Location = New System.Drawing.Point(196, 31)
        Me.nSTDDEVShift_2.Name = "nSTDDEVShift_2"
        Me.nSTDDEVShift_2.Size = New System.Drawing.Size(193, 22)
        Me.nSTDDEVShift_2.TabIndex = 10
        Me.nSTDDEVShift_2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nSTDDEVShift_2.Visible = False
        '
        'lblSTDDEVShift_2
        '
        Me.lblSTDDEVShift_2.AutoSize = True
        Me.lblSTDDEVShift_2.Location = New System.Drawing.Point(38, 34)
        Me.lblSTDDEVShift_2.Name = "lblSTDDEVShift_2"
        Me.lblSTDDEVShift_2.Size = New System.Drawing.Size(128, 14)
        Me.lblSTDDEVShift_2.TabIndex = 11
        Me.lblSTDDEVShift_2.Text = "Standard Deviation"
        Me.lblSTDDEVShift_2.Visible = False
        '
        'cmbLinear_2
        '
        Me.cmbLinear_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLinear_2.FormattingEnabled = True
        Me.cmbLinear_2.Items.AddRange(New Object() {"Forecast", "Intercept", "R Squared", "Slope"})
        Me.cmbLinear_2.Location = New System.Drawing.Point(178, 136)
        Me.cmbLinear_2.Name = "cmbLinear_2"
        Me.cmbLinear_2.Size = New System.Drawing.Size(193, 22)
        Me.cmbLinear_2.TabIndex = 8
        Me.cmbLinear_2.Visible = False
        '
        'lblLinear_2
        '
        Me.lblLinear_2.AutoSize = True
        Me.lblLinear_2.Location = New System.Drawing.Point(14, 129)
        Me.lblLinear_2.Name = "lblLinear_2"
        Me.lblLinear_2.Size = New System.Drawing.Size(36, 14)
        Me.lblLinear_2.TabIndex = 9
        Me.lblLinear_2.Text = "Type"
        Me.lblLinear_2.Visible = False
        '
        'cmbLocation_2
        '
        Me.cmbLocation_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation_2.FormattingEnabled = True
        Me.cmbLocation_2.Items.AddRange(New Object() {"Main Panel", "Separate Panel"})
        Me.cmbLocation_2.Location = New System.Drawing.Point(178, 106)
        Me.cmbLocation_2.Name = "cmbLocation_2"
        Me.cmbLocation_2.Size = New System.Drawing.Size(193, 22)
        Me.cmbLocation_2.TabIndex = 6
        Me.cmbLocation_2.Visible = False
        '
        'lblLocation_2
        '
        Me.lblLocation_2.AutoSize = True
        Me.lblLocation_2.Location = New System.Drawing.Point(14, 110)
        Me.lblLocation_2.Name = "lblLocation_2"
        Me.lblLocation_2.Size = New System.Drawing.Size(60, 14)
        Me.lblLocation_2.TabIndex = 7
        Me.lblLocation_2.Text = "Location"
        Me.lblLocation_2.Visible = False
        '
        'lblMethod_2
        '
        Me.lblMethod_2.AutoSize = True
        Me.lblMethod_2.Location = New System.Drawing.Point(14, 80)
        Me.lblMethod_2.Name = "lblMethod_2"
        Me.lblMethod_2.Size = New System.Drawing.Size(92, 14)
        Me.lblMethod_2.TabIndex = 5
        Me.lblMethod_2.Text = "Average Type"
        Me.lblMethod_2.Visible = False
        '
        'cmbSource_2
        '
        Me.cmbSource_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSource_2.FormattingEnabled = True
        Me.cmbSource_2.Items.AddRange(New Object() {"Open", "High", "Low", "Close"})
        Me.cmbSource_2.Location = New System.Drawing.Point(178, 46)
        Me.cmbSource_2.Name = "cmbSource_2"
        Me.cmbSource_2.Size = New System.Drawing.Size(193, 22)
        Me.cmbSource_2.TabIndex = 1
        Me.cmbSource_2.Visible = False
        '
        'lblSource_2
        '
        Me.lblSource_2.AutoSize = True
        Me.lblSource_2.Location = New System.Drawing.Point(14, 50)
        Me.lblSource_2.Name = "lblSource_2"
        Me.lblSource_2.Size = New System.Drawing.Size(50, 14)
        Me.lblSource_2.TabIndex = 3
        Me.lblSource_2.Text = "Source"
        Me.lblSource_2.Visible = False
        '
        'nPeriods_2
        '
        Me.nPeriods_2.Location = New System.Drawing.Point(178, 17)
        Me.nPeriods_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nPeriods_2.Name = "nPeriods_2"
        Me.nPeriods_2.Size = New System.Drawing.Size(193, 22)
        Me.nPeriods_2.TabIndex = 0
        Me.nPeriods_2.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'lblPeriods_2
        '
        Me.lblPeriods_2.AutoSize = True
        Me.lblPeriods_2.Location = New System.Drawing.Point(14, 20)
        Me.lblPeriods_2.Name = "lblPeriods_2"
        Me.lblPeriods_2.Size = New System.Drawing.Size(54, 14)
        Me.lblPeriods_2.TabIndex = 1
        Me.lblPeriods_2.Text = "Periods"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Panel2"
        Me.Label4.Visible = False
        '
        'pctcmbMethod_2
        '
        Me.pctcmbMethod_2.Location = New System.Drawing.Point(178, 76)
        Me.pctcmbMethod_2.Name = "pctcmbMethod_2"
        Me.pctcmbMethod_2.Size = New System.Drawing.Size(62, 24)
        Me.pctcmbMethod_2.TabIndex = 12
        Me.pctcmbMethod_2.TabStop = False
        Me.pctcmbMethod_2.Visible = False
        '
        'cmbMethod_2
        '
        Me.cmbMethod_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMethod_2.FormattingEnabled = True
        Me.cmbMethod_2.Items.AddRange(New Object() {"Simple", "Exponential", "Weighted", "Time Series", "Triangular", "Variable"})
        Me.cmbMethod_2.Location = New System.Drawing.Point(178, 76)
        Me.cmbMethod_2.Name = "cmbMethod_2"
        Me.cmbMethod_2.Size = New System.Drawing.Size(193, 22)
        Me.cmbMethod_2.TabIndex = 4
        Me.cmbMethod_2.Visible = False
        '
        'pctlblLinear_2
        '
        Me.pctlblLinear_2.Location = New System.Drawing.Point(14, 140)
        Me.pctlblLinear_2.Name = "pctlblLinear_2"
        Me.pctlblLinear_2.Size = New System.Drawing.Size(76, 16)
        Me.pctlblLinear_2.TabIndex = 17
        Me.pctlblLinear_2.TabStop = False
        Me.pctlblLinear_2.Visible = False
        '
        'pctlblLocation_2
        '
        Me.pctlblLocation_2.Location = New System.Drawing.Point(14, 110)
        Me.pctlblLocation_2.Name = "pctlblLocation_2"
        Me.pctlblLocation_2.Size = New System.Drawing.Size(76, 16)
        Me.pctlblLocation_2.TabIndex = 16
        Me.pctlblLocation_2.TabStop = False
        Me.pctlblLocation_2.Visible = False
        '
        'pctlblMethod_2
        '
        Me.pctlblMethod_2.Location = New System.Drawing.Point(14, 80)
        Me.pctlblMethod_2.Name = "pctlblMethod_2"
        Me.pctlblMethod_2.Size = New System.Drawing.Size(76, 16)
        Me.pctlblMethod_2.TabIndex = 15
        Me.pctlblMethod_2.TabStop = False
        Me.pctlblMethod_2.Visible = False
        '
        'pctlblSource_2
        '
        Me.pctlblSource_2.Location = New System.Drawing.Point(14, 50)
        Me.pctlblSource_2.Name = "pctlblSource_2"
        Me.pctlblSource_2.Size = New System.Drawing.Size(76, 16)
        Me.pctlblSource_2.TabIndex = 19
        Me.pctlblSource_2.TabStop = False
        Me.pctlblSource_2.Visible = False
        '
        'pctlblPeriods_2
        '
        Me.pctlblPeriods_2.Location = New System.Drawing.Point(14, 20)
        Me.pctlblPeriods_2.Name = "pctlblPeriods_2"
        Me.pctlblPeriods_2.Size = New System.Drawing.Size(76, 16)
        Me.pctlblPeriods_2.TabIndex = 25
        Me.pctlblPeriods_2.TabStop = False
        Me.pctlblPeriods_2.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblMethod_3)
        Me.Panel3.Controls.Add(Me.cmbMethod_3)
        Me.Panel3.Controls.Add(Me.nCycle3_3)
        Me.Panel3.Controls.Add(Me.lblCycle3_3)
        Me.Panel3.Controls.Add(Me.nCycle2_3)
        Me.Panel3.Controls.Add(Me.lblCycle2_3)
        Me.Panel3.Controls.Add(Me.nCycle1_3)
        Me.Panel3.Controls.Add(Me.lblCycle1_3)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Location = New System.Drawing.Point(407, 12)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(389, 192)
        Me.Panel3.TabIndex = 11
        '
        'lblMethod_3
        '
        Me.lblMethod_3.AutoSize = True
        Me.lblMethod_3.Location = New System.Drawing.Point(14, 109)
        Me.lblMethod_3.Name = "lblMethod_3"
        Me.lblMethod_3.Size = New System.Drawing.Size(92, 14)
        Me.lblMethod_3.TabIndex = 7
        Me.lblMethod_3.Text = "Average Type"
        Me.lblMethod_3.Visible = False
        '
        'cmbMethod_3
        '
        Me.cmbMethod_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMethod_3.FormattingEnabled = True
        Me.cmbMethod_3.Items.AddRange(New Object() {"Simple", "Exponential", "Weighted", "Time Series", "Triangular", "Variable"})
        Me.cmbMethod_3.Location = New System.Drawing.Point(178, 106)
        Me.cmbMethod_3.Name = "cmbMethod_3"
        Me.cmbMethod_3.Size = New System.Drawing.Size(193, 22)
        Me.cmbMethod_3.TabIndex = 6
        Me.cmbMethod_3.Visible = False
        '
        'nCycle3_3
        '
        Me.nCycle3_3.Location = New System.Drawing.Point(178, 76)
        Me.nCycle3_3.Name = "nCycle3_3"
        Me.nCycle3_3.Size = New System.Drawing.Size(193, 22)
        Me.nCycle3_3.TabIndex = 4
        Me.nCycle3_3.Value = New Decimal(New Integer() {28, 0, 0, 0})
        '
        'lblCycle3_3
        '
        Me.lblCycle3_3.AutoSize = True
        Me.lblCycle3_3.Location = New System.Drawing.Point(14, 79)
        Me.lblCycle3_3.Name = "lblCycle3_3"
        Me.lblCycle3_3.Size = New System.Drawing.Size(52, 14)
        Me.lblCycle3_3.TabIndex = 5
        Me.lblCycle3_3.Text = "Cycle 3"
        '
        'nCycle2_3
        '
        Me.nCycle2_3.Location = New System.Drawing.Point(178, 47)
        Me.nCycle2_3.Name = "nCycle2_3"
        Me.nCycle2_3.Size = New System.Drawing.Size(193, 22)
        Me.nCycle2_3.TabIndex = 2
        Me.nCycle2_3.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'lblCycle2_3
        '
        Me.lblCycle2_3.AutoSize = True
        Me.lblCycle2_3.Location = New System.Drawing.Point(14, 50)
        Me.lblCycle2_3.Name = "lblCycle2_3"
        Me.lblCycle2_3.Size = New System.Drawing.Size(52, 14)
        Me.lblCycle2_3.TabIndex = 3
        Me.lblCycle2_3.Text = "Cycle 2"
        '
        'nCycle1_3
        '
        Me.nCycle1_3.Location = New System.Drawing.Point(178, 17)
        Me.nCycle1_3.Name = "nCycle1_3"
        Me.nCycle1_3.Size = New System.Drawing.Size(193, 22)
        Me.nCycle1_3.TabIndex = 0
        Me.nCycle1_3.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'lblCycle1_3
        '
        Me.lblCycle1_3.AutoSize = True
        Me.lblCycle1_3.Location = New System.Drawing.Point(14, 20)
        Me.lblCycle1_3.Name = "lblCycle1_3"
        Me.lblCycle1_3.Size = New System.Drawing.Size(52, 14)
        Me.lblCycle1_3.TabIndex = 1
        Me.lblCycle1_3.Text = "Cycle 1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(3, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Panel3"
        Me.Label11.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Location = New System.Drawing.Point(12, 380)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(389, 192)
        Me.Panel4.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(389, 192)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "No Parameter Required"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Panel4"
        Me.Label5.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.lblDMethod_5)
        Me.Panel5.Controls.Add(Me.lblMethod_5)
        Me.Panel5.Controls.Add(Me.cmbDMethod_5)
        Me.Panel5.Controls.Add(Me.cmbMethod_5)
        Me.Panel5.Controls.Add(Me.nDPeriods_5)
        Me.Panel5.Controls.Add(Me.lblDPeriods_5)
        Me.Panel5.Controls.Add(Me.nKDBLSmoothing_5)
        Me.Panel5.Controls.Add(Me.lblKDBLSmoothing_5)
        Me.Panel5.Controls.Add(Me.nKSmoothing_5)
        Me.Panel5.Controls.Add(Me.lblKSmoothing_5)
        Me.Panel5.Controls.Add(Me.nKPeriods_5)
        Me.Panel5.Controls.Add(Me.lblKPeriods_5)
        Me.Panel5.Location = New System.Drawing.Point(407, 196)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(389, 192)
        Me.Panel5.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Panel5"
        Me.Label9.Visible = False
        '
        'lblDMethod_5
        '
        Me.lblDMethod_5.AutoSize = True
        Me.lblDMethod_5.Location = New System.Drawing.Point(14, 159)
        Me.lblDMethod_5.Name = "lblDMethod_5"
        Me.lblDMethod_5.Size = New System.Drawing.Size(118, 14)
        Me.lblDMethod_5.TabIndex = 17
        Me.lblDMethod_5.Text = "%D Average Type"
        '
        'lblMethod_5
        '
        Me.lblMethod_5.AutoSize = True
        Me.lblMethod_5.Location = New System.Drawing.Point(14, 104)
        Me.lblMethod_5.Name = "lblMethod_5"
        Me.lblMethod_5.Size = New System.Drawing.Size(92, 14)
        Me.lblMethod_5.TabIndex = 7
        Me.lblMethod_5.Text = "Average Type"
        '
        'cmbDMethod_5
        '
        Me.cmbDMethod_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDMethod_5.FormattingEnabled = True
        Me.cmbDMethod_5.Items.AddRange(New Object() {"Simple", "Exponential", "Weighted", "Time Series", "Triangular", "Variable"})
        Me.cmbDMethod_5.Location = New System.Drawing.Point(178, 155)
        Me.cmbDMethod_5.Name = "cmbDMethod_5"
        Me.cmbDMethod_5.Size = New System.Drawing.Size(193, 22)
        Me.cmbDMethod_5.TabIndex = 16
        '
        'cmbMethod_5
        '
        Me.cmbMethod_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMethod_5.FormattingEnabled = True
        Me.cmbMethod_5.Items.AddRange(New Object() {"Simple", "Exponential", "Weighted", "Time Series", "Triangular", "Variable"})
        Me.cmbMethod_5.Location = New System.Drawing.Point(178, 100)
        Me.cmbMethod_5.Name = "cmbMethod_5"
        Me.cmbMethod_5.Size = New System.Drawing.Size(193, 22)
        Me.cmbMethod_5.TabIndex = 6
        '
        'nDPeriods_5
        '
        Me.nDPeriods_5.Location = New System.Drawing.Point(178, 128)
        Me.nDPeriods_5.Name = "nDPeriods_5"
        Me.nDPeriods_5.Size = New System.Drawing.Size(193, 22)
        Me.nDPeriods_5.TabIndex = 14
        Me.nDPeriods_5.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblDPeriods_5
        '
        Me.lblDPeriods_5.AutoSize = True
        Me.lblDPeriods_5.Location = New System.Drawing.Point(14, 131)
        Me.lblDPeriods_5.Name = "lblDPeriods_5"
        Me.lblDPeriods_5.Size = New System.Drawing.Size(80, 14)
        Me.lblDPeriods_5.TabIndex = 15
        Me.lblDPeriods_5.Text = "%D Periods"
        '
        'nKDBLSmoothing_5
        '
        Me.nKDBLSmoothing_5.Location = New System.Drawing.Point(178, 73)
        Me.nKDBLSmoothing_5.Name = "nKDBLSmoothing_5"
        Me.nKDBLSmoothing_5.Size = New System.Drawing.Size(193, 22)
        Me.nKDBLSmoothing_5.TabIndex = 4
        Me.nKDBLSmoothing_5.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblKDBLSmoothing_5
        '
        Me.lblKDBLSmoothing_5.AutoSize = True
        Me.lblKDBLSmoothing_5.Location = New System.Drawing.Point(14, 76)
        Me.lblKDBLSmoothing_5.Name = "lblKDBLSmoothing_5"
        Me.lblKDBLSmoothing_5.Size = New System.Drawing.Size(147, 14)
        Me.lblKDBLSmoothing_5.TabIndex = 5
        Me.lblKDBLSmoothing_5.Text = "%K Double Smoothing"
        '
        'nKSmoothing_5
        '
        Me.nKSmoothing_5.Location = New System.Drawing.Point(178, 46)
        Me.nKSmoothing_5.Name = "nKSmoothing_5"
        Me.nKSmoothing_5.Size = New System.Drawing.Size(193, 22)
        Me.nKSmoothing_5.TabIndex = 2
        Me.nKSmoothing_5.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblKSmoothing_5
        '
        Me.lblKSmoothing_5.AutoSize = True
        Me.lblKSmoothing_5.Location = New System.Drawing.Point(14, 49)
        Me.lblKSmoothing_5.Name = "lblKSmoothing_5"
        Me.lblKSmoothing_5.Size = New System.Drawing.Size(99, 14)
        Me.lblKSmoothing_5.TabIndex = 3
        Me.lblKSmoothing_5.Text = "%K Smoothing"
        '
        'nKPeriods_5
        '
        Me.nKPeriods_5.Location = New System.Drawing.Point(178, 17)
        Me.nKPeriods_5.Name = "nKPeriods_5"
        Me.nKPeriods_5.Size = New System.Drawing.Size(193, 22)
        Me.nKPeriods_5.TabIndex = 0
        Me.nKPeriods_5.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblKPeriods_5
        '
        Me.lblKPeriods_5.AutoSize = True
        Me.lblKPeriods_5.Location = New System.Drawing.Point(14, 20)
        Me.lblKPeriods_5.Name = "lblKPeriods_5"
        Me.lblKPeriods_5.Size = New System.Drawing.Size(79, 14)
        Me.lblKPeriods_5.TabIndex = 1
        Me.lblKPeriods_5.Text = "%K Periods"
        '
        'frmPanelHolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(993, 610)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmPanelHolder"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "frmPanelHolder"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nLongTerm_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nSortTerm_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctnMaxAF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctnPeriods_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctnMinAF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMaxAF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMinAF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nPeriods_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlblMinAF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlblPeriods_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlblMaxAF_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pctnPeriods_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nR2Scale_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nBarHistory_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctcmbSource_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctcmbLinear_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctcmbLocation_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nSTDDEVShift_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nPeriods_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctcmbMethod_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlblLinear_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlblLocation_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlblMethod_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlblSource_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctlblPeriods_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nCycle3_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nCycle2_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nCycle1_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.nDPeriods_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nKDBLSmoothing_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nKSmoothing_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nKPeriods_5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPeriods_1 As System.Windows.Forms.Label
    Friend WithEvents nPeriods_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents nPeriods_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPeriods_2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbSource_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSource_2 As System.Windows.Forms.Label
    Friend WithEvents cmbMethod_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblMethod_2 As System.Windows.Forms.Label
    Friend WithEvents cmbLocation_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocation_2 As System.Windows.Forms.Label
    Friend WithEvents cmbLinear_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblLinear_2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents nCycle1_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCycle1_3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nSTDDEVShift_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSTDDEVShift_2 As System.Windows.Forms.Label
    Friend WithEvents pctcmbLinear_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctcmbLocation_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctcmbMethod_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlblLinear_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlblLocation_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlblMethod_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctcmbSource_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlblSource_2 As System.Windows.Forms.PictureBox
    Friend WithEvents nBarHistory_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBarHistory_2 As System.Windows.Forms.Label
    Friend WithEvents nR2Scale_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblR2Scale_2 As System.Windows.Forms.Label
    Friend WithEvents pctnPeriods_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlblPeriods_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pctnPeriods_1 As System.Windows.Forms.PictureBox
    Friend WithEvents pctnMinAF_1 As System.Windows.Forms.PictureBox
    Friend WithEvents nMaxAF_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMaxAF_1 As System.Windows.Forms.Label
    Friend WithEvents nMinAF_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMinAF_1 As System.Windows.Forms.Label
    Friend WithEvents pctlblMinAF_1 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlblPeriods_1 As System.Windows.Forms.PictureBox
    Friend WithEvents pctnMaxAF_1 As System.Windows.Forms.PictureBox
    Friend WithEvents pctlblMaxAF_1 As System.Windows.Forms.PictureBox
    Friend WithEvents nLongTerm_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLongTerm_1 As System.Windows.Forms.Label
    Friend WithEvents nSortTerm_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSortTerm_1 As System.Windows.Forms.Label
    Friend WithEvents cmbPointPercent_1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblPointPercent_1 As System.Windows.Forms.Label
    Friend WithEvents cmbSource_1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSource_1 As System.Windows.Forms.Label
    Friend WithEvents cmbSource2_1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSource2_1 As System.Windows.Forms.Label
    Friend WithEvents nCycle3_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCycle3_3 As System.Windows.Forms.Label
    Friend WithEvents nCycle2_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCycle2_3 As System.Windows.Forms.Label
    Friend WithEvents lblMethod_3 As System.Windows.Forms.Label
    Friend WithEvents cmbMethod_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblDMethod_5 As System.Windows.Forms.Label
    Friend WithEvents lblMethod_5 As System.Windows.Forms.Label
    Friend WithEvents cmbDMethod_5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMethod_5 As System.Windows.Forms.ComboBox
    Friend WithEvents nDPeriods_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDPeriods_5 As System.Windows.Forms.Label
    Friend WithEvents nKDBLSmoothing_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKDBLSmoothing_5 As System.Windows.Forms.Label
    Friend WithEvents nKSmoothing_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKSmoothing_5 As System.Windows.Forms.Label
    Friend WithEvents nKPeriods_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKPeriods_5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbLocation_3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocation_3 As System.Windows.Forms.Label
End Class
