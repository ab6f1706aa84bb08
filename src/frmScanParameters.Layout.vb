Option Strict Off
Option Explicit On

Imports Alsing.Windows.Forms
Imports Alsing.SourceCode

Partial Public Class frmScanParameters
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Public rather than Friend like most fields, so code outside this assembly can reach it. It
    ''' starts hidden.
    ''' </summary>
    Public WithEvents cmdSaveCopy As System.Windows.Forms.Button
    ''' <summary>
    ''' Anchored bottom-left, so it stays in line with the Save and Cancel buttons when the form
    ''' resizes. It starts hidden until other code shows it.
    ''' </summary>
    Public WithEvents cmdSecurities As System.Windows.Forms.Button
    ''' <summary>
    ''' Its image is loaded from the form's resources and zoomed into a 20 by 18 box. It starts
    ''' hidden and stays pinned to the bottom-right.
    ''' </summary>
    Public WithEvents pctHelp As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Delays are in milliseconds. After a 500 ms first delay, an AutoPopDelay of 100000 keeps a
    ''' tip up for 100 seconds.
    ''' </summary>
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScanParameters))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.pnlTabs = New System.Windows.Forms.Panel
        Me.tbColumns = New System.Windows.Forms.TabControl
        Me.Column1 = New System.Windows.Forms.TabPage
        Me.pnlColumn = New System.Windows.Forms.Panel
        Me.SyntaxBox1 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn1 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle1 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle1 = New System.Windows.Forms.Label
        Me.txtExpression1 = New System.Windows.Forms.TextBox
        Me.Column2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SyntaxBox2 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn2 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle2 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle2 = New System.Windows.Forms.Label
        Me.txtExpression2 = New System.Windows.Forms.TextBox
        Me.Column3 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.SyntaxBox3 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn3 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle3 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle3 = New System.Windows.Forms.Label
        Me.txtExpression3 = New System.Windows.Forms.TextBox
        Me.Column4 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.SyntaxBox4 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn4 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle4 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle4 = New System.Windows.Forms.Label
        Me.txtExpression4 = New System.Windows.Forms.TextBox
        Me.Column5 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.SyntaxBox5 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn5 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle5 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle5 = New System.Windows.Forms.Label
        Me.txtExpression5 = New System.Windows.Forms.TextBox
        Me.Column6 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.SyntaxBox6 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn6 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle6 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle6 = New System.Windows.Forms.Label
        Me.txtExpression6 = New System.Windows.Forms.TextBox
        Me.Column7 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.SyntaxBox7 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn7 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle7 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle7 = New System.Windows.Forms.Label
        Me.txtExpression7 = New System.Windows.Forms.TextBox
        Me.Column8 = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.SyntaxBox8 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn8 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle8 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle8 = New System.Windows.Forms.Label
        Me.txtExpression8 = New System.Windows.Forms.TextBox
        Me.Column9 = New System.Windows.Forms.TabPage
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.SyntaxBox9 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn9 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle9 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle9 = New System.Windows.Forms.Label
        Me.txtExpression9 = New System.Windows.Forms.TextBox
        Me.Column10 = New System.Windows.Forms.TabPage
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.SyntaxBox10 = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.chkShowThisColumn10 = New System.Windows.Forms.CheckBox
        Me.txtColumnTitle10 = New System.Windows.Forms.TextBox
        Me.lblColumnTitle10 = New System.Windows.Forms.Label
        Me.txtExpression10 = New System.Windows.Forms.TextBox
        Me.pnlPassword = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFilterCondition = New System.Windows.Forms.TextBox
        Me.lblFilterCondition = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDataFolder = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbPeriodicity = New System.Windows.Forms.ComboBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.cmdSaveCopy = New System.Windows.Forms.Button
        Me.cmdSecurities = New System.Windows.Forms.Button
        Me.pctHelp = New System.Windows.Forms.PictureBox
        Me.SyntaxBoxFilterCondition = New Alsing.Windows.Forms.SyntaxBoxControl
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel11.SuspendLayout()
        Me.pnlTabs.SuspendLayout()
        Me.tbColumns.SuspendLayout()
        Me.Column1.SuspendLayout()
        Me.pnlColumn.SuspendLayout()
        Me.Column2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Column3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Column4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Column5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Column6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Column7.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Column8.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Column9.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Column10.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlPassword.SuspendLayout()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(438, 452)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 22)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(347, 452)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 22)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(322, 107)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(114, 17)
        Me.CheckBox1.TabIndex = 24
        Me.CheckBox1.Text = "Show This Column"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(95, 104)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(165, 22)
        Me.TextBox2.TabIndex = 23
        Me.TextBox2.WordWrap = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Column Title"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(393, 41)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 25)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Add"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(95, 11)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(292, 22)
        Me.TextBox3.TabIndex = 20
        Me.TextBox3.WordWrap = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(393, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(69, 25)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Add"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Enabled = False
        Me.TextBox4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(95, 42)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(292, 22)
        Me.TextBox4.TabIndex = 18
        Me.TextBox4.WordWrap = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"OPEN", "HIGH", "LOW", "CLOSE", "VOLUME"})
        Me.ComboBox1.Location = New System.Drawing.Point(95, 73)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(367, 22)
        Me.ComboBox1.TabIndex = 17
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(4, 43)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.Text = "Function"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(4, 73)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Source"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(4, 12)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Indicator"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(8, 398)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(225, 22)
        Me.Button3.TabIndex = 42
        Me.Button3.TabStop = False
        Me.Button3.Text = "Browse for Data Folder"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.pnlTabs)
        Me.Panel11.Controls.Add(Me.pnlPassword)
        Me.Panel11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel11.Location = New System.Drawing.Point(8, 9)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(518, 437)
        Me.Panel11.TabIndex = 43
        '
        'pnlTabs
        '
        Me.pnlTabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTabs.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTabs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTabs.Controls.Add(Me.tbColumns)
        Me.pnlTabs.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTabs.Location = New System.Drawing.Point(10, 116)
        Me.pnlTabs.Name = "pnlTabs"
        Me.pnlTabs.Size = New System.Drawing.Size(496, 251)
        Me.pnlTabs.TabIndex = 29
        '
        'tbColumns
        '
        Me.tbColumns.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbColumns.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tbColumns.Controls.Add(Me.Column1)
        Me.tbColumns.Controls.Add(Me.Column2)
        Me.tbColumns.Controls.Add(Me.Column3)
        Me.tbColumns.Controls.Add(Me.Column4)
        Me.tbColumns.Controls.Add(Me.Column5)
        Me.tbColumns.Controls.Add(Me.Column6)
        Me.tbColumns.Controls.Add(Me.Column7)
        Me.tbColumns.Controls.Add(Me.Column8)
        Me.tbColumns.Controls.Add(Me.Column9)
        Me.tbColumns.Controls.Add(Me.Column10)
        Me.tbColumns.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbColumns.Location = New System.Drawing.Point(0, 4)
        Me.tbColumns.Name = "tbColumns"
        Me.tbColumns.SelectedIndex = 0
        Me.tbColumns.Size = New System.Drawing.Size(494, 252)
        Me.tbColumns.TabIndex = 3
        Me.tbColumns.TabStop = False
        '
        'Column1
        '
        Me.Column1.BackColor = System.Drawing.SystemColors.Control
        Me.Column1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column1.Controls.Add(Me.pnlColumn)
        Me.Column1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.Location = New System.Drawing.Point(4, 28)
        Me.Column1.Name = "Column1"
        Me.Column1.Padding = New System.Windows.Forms.Padding(3)
        Me.Column1.Size = New System.Drawing.Size(486, 220)
        Me.Column1.TabIndex = 0
        Me.Column1.Text = "Column 1"
        Me.Column1.UseVisualStyleBackColor = True
        '
        'pnlColumn
        '
        Me.pnlColumn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlColumn.Controls.Add(Me.SyntaxBox1)
        Me.pnlColumn.Controls.Add(Me.chkShowThisColumn1)
        Me.pnlColumn.Controls.Add(Me.txtColumnTitle1)
        Me.pnlColumn.Controls.Add(Me.lblColumnTitle1)
        Me.pnlColumn.Controls.Add(Me.txtExpression1)
        Me.pnlColumn.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlColumn.Location = New System.Drawing.Point(-2, 1)
        Me.pnlColumn.Name = "pnlColumn"
        Me.pnlColumn.Size = New System.Drawing.Size(585, 269)
        Me.pnlColumn.TabIndex = 30
        '
        'SyntaxBox1
        '
        Me.SyntaxBox1.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox1.AllowBreakPoints = False
        Me.SyntaxBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox1.AutoListAutoSelect = False
        Me.SyntaxBox1.AutoListPosition = Nothing
        Me.SyntaxBox1.AutoListSelectedText = "a123"
        Me.SyntaxBox1.AutoListVisible = False
        Me.SyntaxBox1.BackColor = System.Drawing.Color.White
        Me.SyntaxBox1.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox1.CopyAsRTF = False
        Me.SyntaxBox1.FontName = "Courier new"
        Me.SyntaxBox1.FontSize = 11.0!
        Me.SyntaxBox1.GutterMarginWidth = 0
        Me.SyntaxBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox1.InfoTipCount = 1
        Me.SyntaxBox1.InfoTipPosition = Nothing
        Me.SyntaxBox1.InfoTipSelectedIndex = 1
        Me.SyntaxBox1.InfoTipVisible = False
        Me.SyntaxBox1.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox1.LockCursorUpdate = False
        Me.SyntaxBox1.Name = "SyntaxBox1"
        Me.SyntaxBox1.ParseOnPaste = True
        Me.SyntaxBox1.ShowScopeIndicator = False
        Me.SyntaxBox1.ShowTabGuides = True
        Me.SyntaxBox1.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox1.SmoothScroll = True
        Me.SyntaxBox1.SplitView = False
        Me.SyntaxBox1.SplitviewH = -4
        Me.SyntaxBox1.SplitviewV = -4
        Me.SyntaxBox1.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox1.TabIndex = 6
        Me.SyntaxBox1.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn1
        '
        Me.chkShowThisColumn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn1.AutoSize = True
        Me.chkShowThisColumn1.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowThisColumn1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn1.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn1.Name = "chkShowThisColumn1"
        Me.chkShowThisColumn1.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn1.TabIndex = 47
        Me.chkShowThisColumn1.TabStop = False
        Me.chkShowThisColumn1.Text = "Show This Column"
        Me.chkShowThisColumn1.UseVisualStyleBackColor = False
        '
        'txtColumnTitle1
        '
        Me.txtColumnTitle1.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle1.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle1.Name = "txtColumnTitle1"
        Me.txtColumnTitle1.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle1.TabIndex = 46
        Me.txtColumnTitle1.TabStop = False
        Me.txtColumnTitle1.Text = "Column 1"
        Me.txtColumnTitle1.WordWrap = False
        '
        'lblColumnTitle1
        '
        Me.lblColumnTitle1.AutoSize = True
        Me.lblColumnTitle1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle1.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle1.Name = "lblColumnTitle1"
        Me.lblColumnTitle1.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle1.TabIndex = 45
        Me.lblColumnTitle1.Text = "Column Title"
        '
        'txtExpression1
        '
        Me.txtExpression1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression1.BackColor = System.Drawing.Color.White
        Me.txtExpression1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression1.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpression1.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression1.Multiline = True
        Me.txtExpression1.Name = "txtExpression1"
        Me.txtExpression1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression1.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression1.TabIndex = 49
        Me.txtExpression1.TabStop = False
        Me.txtExpression1.Visible = False
        '
        'Column2
        '
        Me.Column2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column2.Controls.Add(Me.Panel2)
        Me.Column2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column2.Location = New System.Drawing.Point(4, 28)
        Me.Column2.Name = "Column2"
        Me.Column2.Padding = New System.Windows.Forms.Padding(3)
        Me.Column2.Size = New System.Drawing.Size(486, 220)
        Me.Column2.TabIndex = 1
        Me.Column2.Text = "Column 2"
        Me.Column2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.SyntaxBox2)
        Me.Panel2.Controls.Add(Me.chkShowThisColumn2)
        Me.Panel2.Controls.Add(Me.txtColumnTitle2)
        Me.Panel2.Controls.Add(Me.lblColumnTitle2)
        Me.Panel2.Controls.Add(Me.txtExpression2)
        Me.Panel2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(-2, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(550, 257)
        Me.Panel2.TabIndex = 30
        '
        'SyntaxBox2
        '
        Me.SyntaxBox2.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox2.AllowBreakPoints = False
        Me.SyntaxBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox2.AutoListAutoSelect = False
        Me.SyntaxBox2.AutoListPosition = Nothing
        Me.SyntaxBox2.AutoListSelectedText = "a123"
        Me.SyntaxBox2.AutoListVisible = False
        Me.SyntaxBox2.BackColor = System.Drawing.Color.White
        Me.SyntaxBox2.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox2.CopyAsRTF = False
        Me.SyntaxBox2.FontName = "Courier new"
        Me.SyntaxBox2.FontSize = 11.0!
        Me.SyntaxBox2.GutterMarginWidth = 0
        Me.SyntaxBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox2.InfoTipCount = 1
        Me.SyntaxBox2.InfoTipPosition = Nothing
        Me.SyntaxBox2.InfoTipSelectedIndex = 1
        Me.SyntaxBox2.InfoTipVisible = False
        Me.SyntaxBox2.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox2.LockCursorUpdate = False
        Me.SyntaxBox2.Name = "SyntaxBox2"
        Me.SyntaxBox2.ParseOnPaste = True
        Me.SyntaxBox2.ShowScopeIndicator = False
        Me.SyntaxBox2.ShowTabGuides = True
        Me.SyntaxBox2.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox2.SmoothScroll = True
        Me.SyntaxBox2.SplitView = False
        Me.SyntaxBox2.SplitviewH = -4
        Me.SyntaxBox2.SplitviewV = -4
        Me.SyntaxBox2.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox2.TabIndex = 51
        Me.SyntaxBox2.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn2
        '
        Me.chkShowThisColumn2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn2.AutoSize = True
        Me.chkShowThisColumn2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn2.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn2.Name = "chkShowThisColumn2"
        Me.chkShowThisColumn2.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn2.TabIndex = 47
        Me.chkShowThisColumn2.TabStop = False
        Me.chkShowThisColumn2.Text = "Show This Column"
        Me.chkShowThisColumn2.UseVisualStyleBackColor = True
        '
        'txtColumnTitle2
        '
        Me.txtColumnTitle2.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle2.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle2.Name = "txtColumnTitle2"
        Me.txtColumnTitle2.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle2.TabIndex = 46
        Me.txtColumnTitle2.TabStop = False
        Me.txtColumnTitle2.Text = "Column 2"
        Me.txtColumnTitle2.WordWrap = False
        '
        'lblColumnTitle2
        '
        Me.lblColumnTitle2.AutoSize = True
        Me.lblColumnTitle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle2.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle2.Name = "lblColumnTitle2"
        Me.lblColumnTitle2.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle2.TabIndex = 45
        Me.lblColumnTitle2.Text = "Column Title"
        '
        'txtExpression2
        '
        Me.txtExpression2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression2.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression2.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression2.Multiline = True
        Me.txtExpression2.Name = "txtExpression2"
        Me.txtExpression2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression2.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression2.TabIndex = 50
        Me.txtExpression2.TabStop = False
        Me.txtExpression2.Visible = False
        '
        'Column3
        '
        Me.Column3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column3.Controls.Add(Me.Panel3)
        Me.Column3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column3.Location = New System.Drawing.Point(4, 28)
        Me.Column3.Name = "Column3"
        Me.Column3.Size = New System.Drawing.Size(486, 220)
        Me.Column3.TabIndex = 2
        Me.Column3.Text = "Column 3"
        Me.Column3.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.SyntaxBox3)
        Me.Panel3.Controls.Add(Me.chkShowThisColumn3)
        Me.Panel3.Controls.Add(Me.txtColumnTitle3)
        Me.Panel3.Controls.Add(Me.lblColumnTitle3)
        Me.Panel3.Controls.Add(Me.txtExpression3)
        Me.Panel3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(-2, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(550, 257)
        Me.Panel3.TabIndex = 30
        '
        'SyntaxBox3
        '
        Me.SyntaxBox3.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox3.AllowBreakPoints = False
        Me.SyntaxBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox3.AutoListAutoSelect = False
        Me.SyntaxBox3.AutoListPosition = Nothing
        Me.SyntaxBox3.AutoListSelectedText = "a123"
        Me.SyntaxBox3.AutoListVisible = False
        Me.SyntaxBox3.BackColor = System.Drawing.Color.White
        Me.SyntaxBox3.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox3.CopyAsRTF = False
        Me.SyntaxBox3.FontName = "Courier new"
        Me.SyntaxBox3.FontSize = 11.0!
        Me.SyntaxBox3.GutterMarginWidth = 0
        Me.SyntaxBox3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox3.InfoTipCount = 1
        Me.SyntaxBox3.InfoTipPosition = Nothing
        Me.SyntaxBox3.InfoTipSelectedIndex = 1
        Me.SyntaxBox3.InfoTipVisible = False
        Me.SyntaxBox3.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox3.LockCursorUpdate = False
        Me.SyntaxBox3.Name = "SyntaxBox3"
        Me.SyntaxBox3.ParseOnPaste = True
        Me.SyntaxBox3.ShowScopeIndicator = False
        Me.SyntaxBox3.ShowTabGuides = True
        Me.SyntaxBox3.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox3.SmoothScroll = True
        Me.SyntaxBox3.SplitView = False
        Me.SyntaxBox3.SplitviewH = -4
        Me.SyntaxBox3.SplitviewV = -4
        Me.SyntaxBox3.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox3.TabIndex = 52
        Me.SyntaxBox3.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn3
        '
        Me.chkShowThisColumn3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn3.AutoSize = True
        Me.chkShowThisColumn3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn3.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn3.Name = "chkShowThisColumn3"
        Me.chkShowThisColumn3.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn3.TabIndex = 47
        Me.chkShowThisColumn3.TabStop = False
        Me.chkShowThisColumn3.Text = "Show This Column"
        Me.chkShowThisColumn3.UseVisualStyleBackColor = True
        '
        'txtColumnTitle3
        '
        Me.txtColumnTitle3.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle3.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle3.Name = "txtColumnTitle3"
        Me.txtColumnTitle3.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle3.TabIndex = 46
        Me.txtColumnTitle3.TabStop = False
        Me.txtColumnTitle3.Text = "Column 3"
        Me.txtColumnTitle3.WordWrap = False
        '
        'lblColumnTitle3
        '
        Me.lblColumnTitle3.AutoSize = True
        Me.lblColumnTitle3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle3.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle3.Name = "lblColumnTitle3"
        Me.lblColumnTitle3.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle3.TabIndex = 45
        Me.lblColumnTitle3.Text = "Column Title"
        '
        'txtExpression3
        '
        Me.txtExpression3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression3.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression3.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression3.Multiline = True
        Me.txtExpression3.Name = "txtExpression3"
        Me.txtExpression3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression3.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression3.TabIndex = 50
        Me.txtExpression3.TabStop = False
        Me.txtExpression3.Visible = False
        '
        'Column4
        '
        Me.Column4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column4.Controls.Add(Me.Panel4)
        Me.Column4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column4.Location = New System.Drawing.Point(4, 28)
        Me.Column4.Name = "Column4"
        Me.Column4.Size = New System.Drawing.Size(486, 220)
        Me.Column4.TabIndex = 3
        Me.Column4.Text = "Column 4"
        Me.Column4.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.SyntaxBox4)
        Me.Panel4.Controls.Add(Me.chkShowThisColumn4)
        Me.Panel4.Controls.Add(Me.txtColumnTitle4)
        Me.Panel4.Controls.Add(Me.lblColumnTitle4)
        Me.Panel4.Controls.Add(Me.txtExpression4)
        Me.Panel4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(-2, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(550, 257)
        Me.Panel4.TabIndex = 30
        '
        'SyntaxBox4
        '
        Me.SyntaxBox4.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox4.AllowBreakPoints = False
        Me.SyntaxBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox4.AutoListAutoSelect = False
        Me.SyntaxBox4.AutoListPosition = Nothing
        Me.SyntaxBox4.AutoListSelectedText = "a123"
        Me.SyntaxBox4.AutoListVisible = False
        Me.SyntaxBox4.BackColor = System.Drawing.Color.White
        Me.SyntaxBox4.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox4.CopyAsRTF = False
        Me.SyntaxBox4.FontName = "Courier new"
        Me.SyntaxBox4.FontSize = 11.0!
        Me.SyntaxBox4.GutterMarginWidth = 0
        Me.SyntaxBox4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox4.InfoTipCount = 1
        Me.SyntaxBox4.InfoTipPosition = Nothing
        Me.SyntaxBox4.InfoTipSelectedIndex = 1
        Me.SyntaxBox4.InfoTipVisible = False
        Me.SyntaxBox4.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox4.LockCursorUpdate = False
        Me.SyntaxBox4.Name = "SyntaxBox4"
        Me.SyntaxBox4.ParseOnPaste = True
        Me.SyntaxBox4.ShowScopeIndicator = False
        Me.SyntaxBox4.ShowTabGuides = True
        Me.SyntaxBox4.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox4.SmoothScroll = True
        Me.SyntaxBox4.SplitView = False
        Me.SyntaxBox4.SplitviewH = -4
        Me.SyntaxBox4.SplitviewV = -4
        Me.SyntaxBox4.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox4.TabIndex = 53
        Me.SyntaxBox4.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn4
        '
        Me.chkShowThisColumn4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn4.AutoSize = True
        Me.chkShowThisColumn4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn4.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn4.Name = "chkShowThisColumn4"
        Me.chkShowThisColumn4.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn4.TabIndex = 47
        Me.chkShowThisColumn4.TabStop = False
        Me.chkShowThisColumn4.Text = "Show This Column"
        Me.chkShowThisColumn4.UseVisualStyleBackColor = True
        '
        'txtColumnTitle4
        '
        Me.txtColumnTitle4.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle4.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle4.Name = "txtColumnTitle4"
        Me.txtColumnTitle4.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle4.TabIndex = 46
        Me.txtColumnTitle4.TabStop = False
        Me.txtColumnTitle4.Text = "Column 4"
        Me.txtColumnTitle4.WordWrap = False
        '
        'lblColumnTitle4
        '
        Me.lblColumnTitle4.AutoSize = True
        Me.lblColumnTitle4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle4.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle4.Name = "lblColumnTitle4"
        Me.lblColumnTitle4.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle4.TabIndex = 45
        Me.lblColumnTitle4.Text = "Column Title"
        '
        'txtExpression4
        '
        Me.txtExpression4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression4.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression4.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression4.Multiline = True
        Me.txtExpression4.Name = "txtExpression4"
        Me.txtExpression4.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression4.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression4.TabIndex = 50
        Me.txtExpression4.TabStop = False
        Me.txtExpression4.Visible = False
        '
        'Column5
        '
        Me.Column5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column5.Controls.Add(Me.Panel5)
        Me.Column5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column5.Location = New System.Drawing.Point(4, 28)
        Me.Column5.Name = "Column5"
        Me.Column5.Size = New System.Drawing.Size(486, 220)
        Me.Column5.TabIndex = 4
        Me.Column5.Text = "Column 5"
        Me.Column5.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.SyntaxBox5)
        Me.Panel5.Controls.Add(Me.chkShowThisColumn5)
        Me.Panel5.Controls.Add(Me.txtColumnTitle5)
        Me.Panel5.Controls.Add(Me.lblColumnTitle5)
        Me.Panel5.Controls.Add(Me.txtExpression5)
        Me.Panel5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(-2, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(550, 257)
        Me.Panel5.TabIndex = 30
        '
        'SyntaxBox5
        '
        Me.SyntaxBox5.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox5.AllowBreakPoints = False
        Me.SyntaxBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox5.AutoListAutoSelect = False
        Me.SyntaxBox5.AutoListPosition = Nothing
        Me.SyntaxBox5.AutoListSelectedText = "a123"
        Me.SyntaxBox5.AutoListVisible = False
        Me.SyntaxBox5.BackColor = System.Drawing.Color.White
        Me.SyntaxBox5.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox5.CopyAsRTF = False
        Me.SyntaxBox5.FontName = "Courier new"
        Me.SyntaxBox5.FontSize = 11.0!
        Me.SyntaxBox5.GutterMarginWidth = 0
        Me.SyntaxBox5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox5.InfoTipCount = 1
        Me.SyntaxBox5.InfoTipPosition = Nothing
        Me.SyntaxBox5.InfoTipSelectedIndex = 1
        Me.SyntaxBox5.InfoTipVisible = False
        Me.SyntaxBox5.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox5.LockCursorUpdate = False
        Me.SyntaxBox5.Name = "SyntaxBox5"
        Me.SyntaxBox5.ParseOnPaste = True
        Me.SyntaxBox5.ShowScopeIndicator = False
        Me.SyntaxBox5.ShowTabGuides = True
        Me.SyntaxBox5.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox5.SmoothScroll = True
        Me.SyntaxBox5.SplitView = False
        Me.SyntaxBox5.SplitviewH = -4
        Me.SyntaxBox5.SplitviewV = -4
        Me.SyntaxBox5.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox5.TabIndex = 54
        Me.SyntaxBox5.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn5
        '
        Me.chkShowThisColumn5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn5.AutoSize = True
        Me.chkShowThisColumn5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn5.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn5.Name = "chkShowThisColumn5"
        Me.chkShowThisColumn5.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn5.TabIndex = 47
        Me.chkShowThisColumn5.TabStop = False
        Me.chkShowThisColumn5.Text = "Show This Column"
        Me.chkShowThisColumn5.UseVisualStyleBackColor = True
        '
        'txtColumnTitle5
        '
        Me.txtColumnTitle5.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle5.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle5.Name = "txtColumnTitle5"
        Me.txtColumnTitle5.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle5.TabIndex = 46
        Me.txtColumnTitle5.TabStop = False
        Me.txtColumnTitle5.Text = "Column 5"
        Me.txtColumnTitle5.WordWrap = False
        '
        'lblColumnTitle5
        '
        Me.lblColumnTitle5.AutoSize = True
        Me.lblColumnTitle5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle5.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle5.Name = "lblColumnTitle5"
        Me.lblColumnTitle5.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle5.TabIndex = 45
        Me.lblColumnTitle5.Text = "Column Title"
        '
        'txtExpression5
        '
        Me.txtExpression5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression5.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression5.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression5.Multiline = True
        Me.txtExpression5.Name = "txtExpression5"
        Me.txtExpression5.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression5.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression5.TabIndex = 50
        Me.txtExpression5.TabStop = False
        Me.txtExpression5.Visible = False
        '
        'Column6
        '
        Me.Column6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column6.Controls.Add(Me.Panel6)
        Me.Column6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column6.Location = New System.Drawing.Point(4, 28)
        Me.Column6.Name = "Column6"
        Me.Column6.Size = New System.Drawing.Size(486, 220)
        Me.Column6.TabIndex = 5
        Me.Column6.Text = "Column 6"
        Me.Column6.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.SyntaxBox6)
        Me.Panel6.Controls.Add(Me.chkShowThisColumn6)
        Me.Panel6.Controls.Add(Me.txtColumnTitle6)
        Me.Panel6.Controls.Add(Me.lblColumnTitle6)
        Me.Panel6.Controls.Add(Me.txtExpression6)
        Me.Panel6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(-2, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(550, 257)
        Me.Panel6.TabIndex = 30
        '
        'SyntaxBox6
        '
        Me.SyntaxBox6.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox6.AllowBreakPoints = False
        Me.SyntaxBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox6.AutoListAutoSelect = False
        Me.SyntaxBox6.AutoListPosition = Nothing
        Me.SyntaxBox6.AutoListSelectedText = "a123"
        Me.SyntaxBox6.AutoListVisible = False
        Me.SyntaxBox6.BackColor = System.Drawing.Color.White
        Me.SyntaxBox6.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox6.CopyAsRTF = False
        Me.SyntaxBox6.FontName = "Courier new"
        Me.SyntaxBox6.FontSize = 11.0!
        Me.SyntaxBox6.GutterMarginWidth = 0
        Me.SyntaxBox6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox6.InfoTipCount = 1
        Me.SyntaxBox6.InfoTipPosition = Nothing
        Me.SyntaxBox6.InfoTipSelectedIndex = 1
        Me.SyntaxBox6.InfoTipVisible = False
        Me.SyntaxBox6.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox6.LockCursorUpdate = False
        Me.SyntaxBox6.Name = "SyntaxBox6"
        Me.SyntaxBox6.ParseOnPaste = True
        Me.SyntaxBox6.ShowScopeIndicator = False
        Me.SyntaxBox6.ShowTabGuides = True
        Me.SyntaxBox6.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox6.SmoothScroll = True
        Me.SyntaxBox6.SplitView = False
        Me.SyntaxBox6.SplitviewH = -4
        Me.SyntaxBox6.SplitviewV = -4
        Me.SyntaxBox6.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox6.TabIndex = 55
        Me.SyntaxBox6.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn6
        '
        Me.chkShowThisColumn6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn6.AutoSize = True
        Me.chkShowThisColumn6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn6.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn6.Name = "chkShowThisColumn6"
        Me.chkShowThisColumn6.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn6.TabIndex = 47
        Me.chkShowThisColumn6.TabStop = False
        Me.chkShowThisColumn6.Text = "Show This Column"
        Me.chkShowThisColumn6.UseVisualStyleBackColor = True
        '
        'txtColumnTitle6
        '
        Me.txtColumnTitle6.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle6.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle6.Name = "txtColumnTitle6"
        Me.txtColumnTitle6.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle6.TabIndex = 46
        Me.txtColumnTitle6.TabStop = False
        Me.txtColumnTitle6.Text = "Column 6"
        Me.txtColumnTitle6.WordWrap = False
        '
        'lblColumnTitle6
        '
        Me.lblColumnTitle6.AutoSize = True
        Me.lblColumnTitle6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle6.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle6.Name = "lblColumnTitle6"
        Me.lblColumnTitle6.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle6.TabIndex = 45
        Me.lblColumnTitle6.Text = "Column Title"
        '
        'txtExpression6
        '
        Me.txtExpression6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression6.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression6.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression6.Multiline = True
        Me.txtExpression6.Name = "txtExpression6"
        Me.txtExpression6.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression6.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression6.TabIndex = 50
        Me.txtExpression6.TabStop = False
        Me.txtExpression6.Visible = False
        '
        'Column7
        '
        Me.Column7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column7.Controls.Add(Me.Panel7)
        Me.Column7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column7.Location = New System.Drawing.Point(4, 28)
        Me.Column7.Name = "Column7"
        Me.Column7.Size = New System.Drawing.Size(486, 220)
        Me.Column7.TabIndex = 6
        Me.Column7.Text = "Column 7"
        Me.Column7.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.SyntaxBox7)
        Me.Panel7.Controls.Add(Me.chkShowThisColumn7)
        Me.Panel7.Controls.Add(Me.txtColumnTitle7)
        Me.Panel7.Controls.Add(Me.lblColumnTitle7)
        Me.Panel7.Controls.Add(Me.txtExpression7)
        Me.Panel7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(-2, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(550, 257)
        Me.Panel7.TabIndex = 30
        '
        'SyntaxBox7
        '
        Me.SyntaxBox7.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox7.AllowBreakPoints = False
        Me.SyntaxBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox7.AutoListAutoSelect = False
        Me.SyntaxBox7.AutoListPosition = Nothing
        Me.SyntaxBox7.AutoListSelectedText = "a123"
        Me.SyntaxBox7.AutoListVisible = False
        Me.SyntaxBox7.BackColor = System.Drawing.Color.White
        Me.SyntaxBox7.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox7.CopyAsRTF = False
        Me.SyntaxBox7.FontName = "Courier new"
        Me.SyntaxBox7.FontSize = 11.0!
        Me.SyntaxBox7.GutterMarginWidth = 0
        Me.SyntaxBox7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox7.InfoTipCount = 1
        Me.SyntaxBox7.InfoTipPosition = Nothing
        Me.SyntaxBox7.InfoTipSelectedIndex = 1
        Me.SyntaxBox7.InfoTipVisible = False
        Me.SyntaxBox7.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox7.LockCursorUpdate = False
        Me.SyntaxBox7.Name = "SyntaxBox7"
        Me.SyntaxBox7.ParseOnPaste = True
        Me.SyntaxBox7.ShowScopeIndicator = False
        Me.SyntaxBox7.ShowTabGuides = True
        Me.SyntaxBox7.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox7.SmoothScroll = True
        Me.SyntaxBox7.SplitView = False
        Me.SyntaxBox7.SplitviewH = -4
        Me.SyntaxBox7.SplitviewV = -4
        Me.SyntaxBox7.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox7.TabIndex = 55
        Me.SyntaxBox7.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn7
        '
        Me.chkShowThisColumn7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn7.AutoSize = True
        Me.chkShowThisColumn7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn7.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn7.Name = "chkShowThisColumn7"
        Me.chkShowThisColumn7.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn7.TabIndex = 47
        Me.chkShowThisColumn7.TabStop = False
        Me.chkShowThisColumn7.Text = "Show This Column"
        Me.chkShowThisColumn7.UseVisualStyleBackColor = True
        '
        'txtColumnTitle7
        '
        Me.txtColumnTitle7.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle7.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle7.Name = "txtColumnTitle7"
        Me.txtColumnTitle7.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle7.TabIndex = 46
        Me.txtColumnTitle7.TabStop = False
        Me.txtColumnTitle7.Text = "Column 7"
        Me.txtColumnTitle7.WordWrap = False
        '
        'lblColumnTitle7
        '
        Me.lblColumnTitle7.AutoSize = True
        Me.lblColumnTitle7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle7.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle7.Name = "lblColumnTitle7"
        Me.lblColumnTitle7.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle7.TabIndex = 45
        Me.lblColumnTitle7.Text = "Column Title"
        '
        'txtExpression7
        '
        Me.txtExpression7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression7.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression7.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression7.Multiline = True
        Me.txtExpression7.Name = "txtExpression7"
        Me.txtExpression7.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression7.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression7.TabIndex = 50
        Me.txtExpression7.TabStop = False
        Me.txtExpression7.Visible = False
        '
        'Column8
        '
        Me.Column8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column8.Controls.Add(Me.Panel8)
        Me.Column8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column8.Location = New System.Drawing.Point(4, 28)
        Me.Column8.Name = "Column8"
        Me.Column8.Size = New System.Drawing.Size(486, 220)
        Me.Column8.TabIndex = 7
        Me.Column8.Text = "Column 8"
        Me.Column8.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.Controls.Add(Me.SyntaxBox8)
        Me.Panel8.Controls.Add(Me.chkShowThisColumn8)
        Me.Panel8.Controls.Add(Me.txtColumnTitle8)
        Me.Panel8.Controls.Add(Me.lblColumnTitle8)
        Me.Panel8.Controls.Add(Me.txtExpression8)
        Me.Panel8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel8.Location = New System.Drawing.Point(-2, 1)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(550, 257)
        Me.Panel8.TabIndex = 30
        '
        'SyntaxBox8
        '
        Me.SyntaxBox8.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox8.AllowBreakPoints = False
        Me.SyntaxBox8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox8.AutoListAutoSelect = False
        Me.SyntaxBox8.AutoListPosition = Nothing
        Me.SyntaxBox8.AutoListSelectedText = "a123"
        Me.SyntaxBox8.AutoListVisible = False
        Me.SyntaxBox8.BackColor = System.Drawing.Color.White
        Me.SyntaxBox8.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox8.CopyAsRTF = False
        Me.SyntaxBox8.FontName = "Courier new"
        Me.SyntaxBox8.FontSize = 11.0!
        Me.SyntaxBox8.GutterMarginWidth = 0
        Me.SyntaxBox8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox8.InfoTipCount = 1
        Me.SyntaxBox8.InfoTipPosition = Nothing
        Me.SyntaxBox8.InfoTipSelectedIndex = 1
        Me.SyntaxBox8.InfoTipVisible = False
        Me.SyntaxBox8.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox8.LockCursorUpdate = False
        Me.SyntaxBox8.Name = "SyntaxBox8"
        Me.SyntaxBox8.ParseOnPaste = True
        Me.SyntaxBox8.ShowScopeIndicator = False
        Me.SyntaxBox8.ShowTabGuides = True
        Me.SyntaxBox8.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox8.SmoothScroll = True
        Me.SyntaxBox8.SplitView = False
        Me.SyntaxBox8.SplitviewH = -4
        Me.SyntaxBox8.SplitviewV = -4
        Me.SyntaxBox8.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox8.TabIndex = 55
        Me.SyntaxBox8.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn8
        '
        Me.chkShowThisColumn8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn8.AutoSize = True
        Me.chkShowThisColumn8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn8.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn8.Name = "chkShowThisColumn8"
        Me.chkShowThisColumn8.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn8.TabIndex = 47
        Me.chkShowThisColumn8.TabStop = False
        Me.chkShowThisColumn8.Text = "Show This Column"
        Me.chkShowThisColumn8.UseVisualStyleBackColor = True
        '
        'txtColumnTitle8
        '
        Me.txtColumnTitle8.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle8.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle8.Name = "txtColumnTitle8"
        Me.txtColumnTitle8.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle8.TabIndex = 46
        Me.txtColumnTitle8.TabStop = False
        Me.txtColumnTitle8.Text = "Column 8"
        Me.txtColumnTitle8.WordWrap = False
        '
        'lblColumnTitle8
        '
        Me.lblColumnTitle8.AutoSize = True
        Me.lblColumnTitle8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle8.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle8.Name = "lblColumnTitle8"
        Me.lblColumnTitle8.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle8.TabIndex = 45
        Me.lblColumnTitle8.Text = "Column Title"
        '
        'txtExpression8
        '
        Me.txtExpression8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression8.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression8.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression8.Multiline = True
        Me.txtExpression8.Name = "txtExpression8"
        Me.txtExpression8.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression8.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression8.TabIndex = 50
        Me.txtExpression8.TabStop = False
        Me.txtExpression8.Visible = False
        '
        'Column9
        '
        Me.Column9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column9.Controls.Add(Me.Panel9)
        Me.Column9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column9.Location = New System.Drawing.Point(4, 28)
        Me.Column9.Name = "Column9"
        Me.Column9.Size = New System.Drawing.Size(486, 220)
        Me.Column9.TabIndex = 8
        Me.Column9.Text = "Column 9"
        Me.Column9.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.Controls.Add(Me.SyntaxBox9)
        Me.Panel9.Controls.Add(Me.chkShowThisColumn9)
        Me.Panel9.Controls.Add(Me.txtColumnTitle9)
        Me.Panel9.Controls.Add(Me.lblColumnTitle9)
        Me.Panel9.Controls.Add(Me.txtExpression9)
        Me.Panel9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel9.Location = New System.Drawing.Point(-2, 1)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(550, 239)
        Me.Panel9.TabIndex = 30
        '
        'SyntaxBox9
        '
        Me.SyntaxBox9.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox9.AllowBreakPoints = False
        Me.SyntaxBox9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox9.AutoListAutoSelect = False
        Me.SyntaxBox9.AutoListPosition = Nothing
        Me.SyntaxBox9.AutoListSelectedText = "a123"
        Me.SyntaxBox9.AutoListVisible = False
        Me.SyntaxBox9.BackColor = System.Drawing.Color.White
        Me.SyntaxBox9.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox9.CopyAsRTF = False
        Me.SyntaxBox9.FontName = "Courier new"
        Me.SyntaxBox9.FontSize = 11.0!
        Me.SyntaxBox9.GutterMarginWidth = 0
        Me.SyntaxBox9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox9.InfoTipCount = 1
        Me.SyntaxBox9.InfoTipPosition = Nothing
        Me.SyntaxBox9.InfoTipSelectedIndex = 1
        Me.SyntaxBox9.InfoTipVisible = False
        Me.SyntaxBox9.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox9.LockCursorUpdate = False
        Me.SyntaxBox9.Name = "SyntaxBox9"
        Me.SyntaxBox9.ParseOnPaste = True
        Me.SyntaxBox9.ShowScopeIndicator = False
        Me.SyntaxBox9.ShowTabGuides = True
        Me.SyntaxBox9.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox9.SmoothScroll = True
        Me.SyntaxBox9.SplitView = False
        Me.SyntaxBox9.SplitviewH = -4
        Me.SyntaxBox9.SplitviewV = -4
        Me.SyntaxBox9.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox9.TabIndex = 55
        Me.SyntaxBox9.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn9
        '
        Me.chkShowThisColumn9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn9.AutoSize = True
        Me.chkShowThisColumn9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn9.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn9.Name = "chkShowThisColumn9"
        Me.chkShowThisColumn9.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn9.TabIndex = 5
        Me.chkShowThisColumn9.TabStop = False
        Me.chkShowThisColumn9.Text = "Show This Column"
        Me.chkShowThisColumn9.UseVisualStyleBackColor = True
        '
        'txtColumnTitle9
        '
        Me.txtColumnTitle9.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle9.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle9.Name = "txtColumnTitle9"
        Me.txtColumnTitle9.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle9.TabIndex = 4
        Me.txtColumnTitle9.TabStop = False
        Me.txtColumnTitle9.Text = "Column 9"
        Me.txtColumnTitle9.WordWrap = False
        '
        'lblColumnTitle9
        '
        Me.lblColumnTitle9.AutoSize = True
        Me.lblColumnTitle9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle9.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle9.Name = "lblColumnTitle9"
        Me.lblColumnTitle9.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle9.TabIndex = 45
        Me.lblColumnTitle9.Text = "Column Title"
        '
        'txtExpression9
        '
        Me.txtExpression9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression9.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression9.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression9.Multiline = True
        Me.txtExpression9.Name = "txtExpression9"
        Me.txtExpression9.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression9.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression9.TabIndex = 6
        Me.txtExpression9.TabStop = False
        '
        'Column10
        '
        Me.Column10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column10.Controls.Add(Me.Panel10)
        Me.Column10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column10.Location = New System.Drawing.Point(4, 28)
        Me.Column10.Name = "Column10"
        Me.Column10.Size = New System.Drawing.Size(486, 220)
        Me.Column10.TabIndex = 9
        Me.Column10.Text = "Column 10"
        Me.Column10.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.Controls.Add(Me.SyntaxBox10)
        Me.Panel10.Controls.Add(Me.chkShowThisColumn10)
        Me.Panel10.Controls.Add(Me.txtColumnTitle10)
        Me.Panel10.Controls.Add(Me.lblColumnTitle10)
        Me.Panel10.Controls.Add(Me.txtExpression10)
        Me.Panel10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel10.Location = New System.Drawing.Point(-2, 1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(550, 257)
        Me.Panel10.TabIndex = 30
        '
        'SyntaxBox10
        '
        Me.SyntaxBox10.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBox10.AllowBreakPoints = False
        Me.SyntaxBox10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBox10.AutoListAutoSelect = False
        Me.SyntaxBox10.AutoListPosition = Nothing
        Me.SyntaxBox10.AutoListSelectedText = "a123"
        Me.SyntaxBox10.AutoListVisible = False
        Me.SyntaxBox10.BackColor = System.Drawing.Color.White
        Me.SyntaxBox10.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBox10.CopyAsRTF = False
        Me.SyntaxBox10.FontName = "Courier new"
        Me.SyntaxBox10.FontSize = 11.0!
        Me.SyntaxBox10.GutterMarginWidth = 0
        Me.SyntaxBox10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBox10.InfoTipCount = 1
        Me.SyntaxBox10.InfoTipPosition = Nothing
        Me.SyntaxBox10.InfoTipSelectedIndex = 1
        Me.SyntaxBox10.InfoTipVisible = False
        Me.SyntaxBox10.Location = New System.Drawing.Point(1, 41)
        Me.SyntaxBox10.LockCursorUpdate = False
        Me.SyntaxBox10.Name = "SyntaxBox10"
        Me.SyntaxBox10.ParseOnPaste = True
        Me.SyntaxBox10.ShowScopeIndicator = False
        Me.SyntaxBox10.ShowTabGuides = True
        Me.SyntaxBox10.Size = New System.Drawing.Size(486, 174)
        Me.SyntaxBox10.SmoothScroll = True
        Me.SyntaxBox10.SplitView = False
        Me.SyntaxBox10.SplitviewH = -4
        Me.SyntaxBox10.SplitviewV = -4
        Me.SyntaxBox10.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBox10.TabIndex = 55
        Me.SyntaxBox10.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'chkShowThisColumn10
        '
        Me.chkShowThisColumn10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowThisColumn10.AutoSize = True
        Me.chkShowThisColumn10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowThisColumn10.Location = New System.Drawing.Point(337, 11)
        Me.chkShowThisColumn10.Name = "chkShowThisColumn10"
        Me.chkShowThisColumn10.Size = New System.Drawing.Size(141, 18)
        Me.chkShowThisColumn10.TabIndex = 47
        Me.chkShowThisColumn10.TabStop = False
        Me.chkShowThisColumn10.Text = "Show This Column"
        Me.chkShowThisColumn10.UseVisualStyleBackColor = True
        '
        'txtColumnTitle10
        '
        Me.txtColumnTitle10.BackColor = System.Drawing.Color.White
        Me.txtColumnTitle10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumnTitle10.Location = New System.Drawing.Point(104, 10)
        Me.txtColumnTitle10.Name = "txtColumnTitle10"
        Me.txtColumnTitle10.Size = New System.Drawing.Size(165, 22)
        Me.txtColumnTitle10.TabIndex = 46
        Me.txtColumnTitle10.TabStop = False
        Me.txtColumnTitle10.Text = "Column 10"
        Me.txtColumnTitle10.WordWrap = False
        '
        'lblColumnTitle10
        '
        Me.lblColumnTitle10.AutoSize = True
        Me.lblColumnTitle10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnTitle10.Location = New System.Drawing.Point(8, 13)
        Me.lblColumnTitle10.Name = "lblColumnTitle10"
        Me.lblColumnTitle10.Size = New System.Drawing.Size(84, 14)
        Me.lblColumnTitle10.TabIndex = 45
        Me.lblColumnTitle10.Text = "Column Title"
        '
        'txtExpression10
        '
        Me.txtExpression10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExpression10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpression10.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtExpression10.Location = New System.Drawing.Point(1, 41)
        Me.txtExpression10.Multiline = True
        Me.txtExpression10.Name = "txtExpression10"
        Me.txtExpression10.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpression10.Size = New System.Drawing.Size(484, 181)
        Me.txtExpression10.TabIndex = 50
        Me.txtExpression10.TabStop = False
        Me.txtExpression10.Visible = False
        '
        'pnlPassword
        '
        Me.pnlPassword.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPassword.BackColor = System.Drawing.SystemColors.Control
        Me.pnlPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPassword.Controls.Add(Me.Label8)
        Me.pnlPassword.Controls.Add(Me.Label7)
        Me.pnlPassword.Controls.Add(Me.txtPassword)
        Me.pnlPassword.Controls.Add(Me.Button4)
        Me.pnlPassword.Location = New System.Drawing.Point(10, 116)
        Me.pnlPassword.Name = "pnlPassword"
        Me.pnlPassword.Size = New System.Drawing.Size(496, 311)
        Me.pnlPassword.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(141, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 14)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Column Formulas are Protected"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(92, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 14)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Enter Password"
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(217, 86)
        Me.txtPassword.MaxLength = 15
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(188, 22)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(4, 284)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(79, 24)
        Me.Button4.TabIndex = 44
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(128, 18)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(387, 22)
        Me.txtName.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 14)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Name"
        '
        'txtFilterCondition
        '
        Me.txtFilterCondition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilterCondition.BackColor = System.Drawing.Color.White
        Me.txtFilterCondition.Font = New System.Drawing.Font("Courier New", 11.25!)
        Me.txtFilterCondition.Location = New System.Drawing.Point(128, 384)
        Me.txtFilterCondition.Multiline = True
        Me.txtFilterCondition.Name = "txtFilterCondition"
        Me.txtFilterCondition.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFilterCondition.Size = New System.Drawing.Size(387, 51)
        Me.txtFilterCondition.TabIndex = 7
        Me.txtFilterCondition.Visible = False
        '
        'lblFilterCondition
        '
        Me.lblFilterCondition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFilterCondition.AutoSize = True
        Me.lblFilterCondition.BackColor = System.Drawing.Color.White
        Me.lblFilterCondition.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterCondition.Location = New System.Drawing.Point(17, 386)
        Me.lblFilterCondition.Name = "lblFilterCondition"
        Me.lblFilterCondition.Size = New System.Drawing.Size(102, 14)
        Me.lblFilterCondition.TabIndex = 19
        Me.lblFilterCondition.Text = "Filter Condition"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.BackColor = System.Drawing.Color.White
        Me.txtDescription.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(128, 45)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDescription.Size = New System.Drawing.Size(387, 72)
        Me.txtDescription.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Description"
        '
        'txtDataFolder
        '
        Me.txtDataFolder.BackColor = System.Drawing.Color.White
        Me.txtDataFolder.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataFolder.Location = New System.Drawing.Point(128, 73)
        Me.txtDataFolder.Name = "txtDataFolder"
        Me.txtDataFolder.ReadOnly = True
        Me.txtDataFolder.Size = New System.Drawing.Size(347, 22)
        Me.txtDataFolder.TabIndex = 27
        Me.txtDataFolder.TabStop = False
        Me.txtDataFolder.Visible = False
        Me.txtDataFolder.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 14)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Data Folder"
        Me.Label1.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 14)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Periodicity"
        Me.Label6.Visible = False
        '
        'cmbPeriodicity
        '
        Me.cmbPeriodicity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPeriodicity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodicity.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodicity.FormattingEnabled = True
        Me.cmbPeriodicity.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly", "Quarterly", "Yearly"})
        Me.cmbPeriodicity.Location = New System.Drawing.Point(128, 97)
        Me.cmbPeriodicity.Name = "cmbPeriodicity"
        Me.cmbPeriodicity.Size = New System.Drawing.Size(387, 22)
        Me.cmbPeriodicity.TabIndex = 2
        Me.cmbPeriodicity.Visible = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'cmdSaveCopy
        '
        Me.cmdSaveCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveCopy.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveCopy.Location = New System.Drawing.Point(236, 452)
        Me.cmdSaveCopy.Name = "cmdSaveCopy"
        Me.cmdSaveCopy.Size = New System.Drawing.Size(108, 22)
        Me.cmdSaveCopy.TabIndex = 45
        Me.cmdSaveCopy.Text = "Save As Copy"
        Me.cmdSaveCopy.UseVisualStyleBackColor = True
        Me.cmdSaveCopy.Visible = False
        '
        'cmdSecurities
        '
        Me.cmdSecurities.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSecurities.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSecurities.Location = New System.Drawing.Point(8, 452)
        Me.cmdSecurities.Name = "cmdSecurities"
        Me.cmdSecurities.Size = New System.Drawing.Size(134, 22)
        Me.cmdSecurities.TabIndex = 46
        Me.cmdSecurities.Text = "Securities to Scan"
        Me.cmdSecurities.UseVisualStyleBackColor = True
        Me.cmdSecurities.Visible = False
        '
        'pctHelp
        '
        Me.pctHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pctHelp.BackColor = System.Drawing.Color.White
        Me.pctHelp.Image = CType(resources.GetObject("pctHelp.Image"), System.Drawing.Image)
        Me.pctHelp.Location = New System.Drawing.Point(471, 340)
        Me.pctHelp.Name = "pctHelp"
        Me.pctHelp.Size = New System.Drawing.Size(20, 18)
        Me.pctHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctHelp.TabIndex = 49
        Me.pctHelp.TabStop = False
        Me.pctHelp.Visible = False
        '
        'SyntaxBoxFilterCondition
        '
        Me.SyntaxBoxFilterCondition.ActiveView = Alsing.Windows.Forms.ActiveView.BottomRight
        Me.SyntaxBoxFilterCondition.AllowBreakPoints = False
        Me.SyntaxBoxFilterCondition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SyntaxBoxFilterCondition.AutoListAutoSelect = False
        Me.SyntaxBoxFilterCondition.AutoListPosition = Nothing
        Me.SyntaxBoxFilterCondition.AutoListSelectedText = "a123"
        Me.SyntaxBoxFilterCondition.AutoListVisible = False
        Me.SyntaxBoxFilterCondition.BackColor = System.Drawing.Color.White
        Me.SyntaxBoxFilterCondition.BorderStyle = Alsing.Windows.Forms.BorderStyle.None
        Me.SyntaxBoxFilterCondition.CopyAsRTF = False
        Me.SyntaxBoxFilterCondition.FontName = "Courier new"
        Me.SyntaxBoxFilterCondition.FontSize = 11.0!
        Me.SyntaxBoxFilterCondition.GutterMarginWidth = 0
        Me.SyntaxBoxFilterCondition.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyntaxBoxFilterCondition.InfoTipCount = 1
        Me.SyntaxBoxFilterCondition.InfoTipPosition = Nothing
        Me.SyntaxBoxFilterCondition.InfoTipSelectedIndex = 1
        Me.SyntaxBoxFilterCondition.InfoTipVisible = False
        Me.SyntaxBoxFilterCondition.Location = New System.Drawing.Point(128, 384)
        Me.SyntaxBoxFilterCondition.LockCursorUpdate = False
        Me.SyntaxBoxFilterCondition.Name = "SyntaxBoxFilterCondition"
        Me.SyntaxBoxFilterCondition.ParseOnPaste = True
        Me.SyntaxBoxFilterCondition.ShowScopeIndicator = False
        Me.SyntaxBoxFilterCondition.ShowTabGuides = True
        Me.SyntaxBoxFilterCondition.Size = New System.Drawing.Size(387, 51)
        Me.SyntaxBoxFilterCondition.SmoothScroll = True
        Me.SyntaxBoxFilterCondition.SplitView = False
        Me.SyntaxBoxFilterCondition.SplitviewH = -4
        Me.SyntaxBoxFilterCondition.SplitviewV = -4
        Me.SyntaxBoxFilterCondition.TabGuideColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.SyntaxBoxFilterCondition.TabIndex = 50
        Me.SyntaxBoxFilterCondition.WhitespaceColor = System.Drawing.SystemColors.ControlDark
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 100000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'frmScanParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(534, 481)
        Me.Controls.Add(Me.pctHelp)
        Me.Controls.Add(Me.SyntaxBoxFilterCondition)
        Me.Controls.Add(Me.txtFilterCondition)
        Me.Controls.Add(Me.cmdSecurities)
        Me.Controls.Add(Me.cmdSaveCopy)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.cmbPeriodicity)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDataFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lblFilterCondition)
        Me.Controls.Add(Me.Panel11)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 509)
        Me.Name = "frmScanParameters"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Scanner"
        Me.Panel11.ResumeLayout(False)
        Me.pnlTabs.ResumeLayout(False)
        Me.tbColumns.ResumeLayout(False)
        Me.Column1.ResumeLayout(False)
        Me.pnlColumn.ResumeLayout(False)
        Me.pnlColumn.PerformLayout()
        Me.Column2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Column3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Column4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Column5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Column6.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Column7.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Column8.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Column9.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Column10.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.pnlPassword.ResumeLayout(False)
        Me.pnlPassword.PerformLayout()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
