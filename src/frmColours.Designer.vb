<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColours
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColours))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button11 = New System.Windows.Forms.Button
        Me.pctLineColour = New System.Windows.Forms.PictureBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.pctBarDownColour = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.pctBarUpColour = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.pctVolumeColour = New System.Windows.Forms.PictureBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.pctHorizontalSeparatorColour = New System.Windows.Forms.PictureBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.pctForegroundColour = New System.Windows.Forms.PictureBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.pctGridColour = New System.Windows.Forms.PictureBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.pctBackgroundColour = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pctDownColour = New System.Windows.Forms.PictureBox
        Me.lblColor1 = New System.Windows.Forms.Label
        Me.btnColour1 = New System.Windows.Forms.Button
        Me.pctUpColour = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.pctCandleWickColour = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmdResetToDefault = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.pctLineColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.pctBarDownColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctBarUpColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctVolumeColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctHorizontalSeparatorColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctForegroundColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctGridColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctBackgroundColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.pctDownColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctUpColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCandleWickColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtName)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.pctVolumeColour)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.pctHorizontalSeparatorColour)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.pctForegroundColour)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.pctGridColour)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.pctBackgroundColour)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 423)
        Me.Panel1.TabIndex = 0
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(178, 8)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(198, 22)
        Me.txtName.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 14)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Name"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label11)
        Me.Panel8.Controls.Add(Me.Button11)
        Me.Panel8.Controls.Add(Me.pctLineColour)
        Me.Panel8.Location = New System.Drawing.Point(-1, 199)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(395, 41)
        Me.Panel8.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 14)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Line"
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(347, 9)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(29, 22)
        Me.Button11.TabIndex = 0
        Me.Button11.TabStop = False
        Me.Button11.Text = "..."
        Me.Button11.UseVisualStyleBackColor = False
        '
        'pctLineColour
        '
        Me.pctLineColour.BackColor = System.Drawing.Color.White
        Me.pctLineColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctLineColour.Enabled = False
        Me.pctLineColour.Location = New System.Drawing.Point(178, 9)
        Me.pctLineColour.Name = "pctLineColour"
        Me.pctLineColour.Size = New System.Drawing.Size(166, 20)
        Me.pctLineColour.TabIndex = 5
        Me.pctLineColour.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.pctBarDownColour)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.Button9)
        Me.Panel7.Controls.Add(Me.pctBarUpColour)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.Button10)
        Me.Panel7.Location = New System.Drawing.Point(-1, 132)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(395, 68)
        Me.Panel7.TabIndex = 4
        '
        'pctBarDownColour
        '
        Me.pctBarDownColour.BackColor = System.Drawing.Color.White
        Me.pctBarDownColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctBarDownColour.Enabled = False
        Me.pctBarDownColour.Location = New System.Drawing.Point(178, 35)
        Me.pctBarDownColour.Name = "pctBarDownColour"
        Me.pctBarDownColour.Size = New System.Drawing.Size(166, 20)
        Me.pctBarDownColour.TabIndex = 8
        Me.pctBarDownColour.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 14)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Bar Up"
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(347, 9)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(29, 22)
        Me.Button9.TabIndex = 0
        Me.Button9.TabStop = False
        Me.Button9.Text = "..."
        Me.Button9.UseVisualStyleBackColor = False
        '
        'pctBarUpColour
        '
        Me.pctBarUpColour.BackColor = System.Drawing.Color.White
        Me.pctBarUpColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctBarUpColour.Enabled = False
        Me.pctBarUpColour.Location = New System.Drawing.Point(178, 9)
        Me.pctBarUpColour.Name = "pctBarUpColour"
        Me.pctBarUpColour.Size = New System.Drawing.Size(166, 20)
        Me.pctBarUpColour.TabIndex = 5
        Me.pctBarUpColour.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 14)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Bar Down"
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(347, 34)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(29, 22)
        Me.Button10.TabIndex = 1
        Me.Button10.TabStop = False
        Me.Button10.Text = "..."
        Me.Button10.UseVisualStyleBackColor = False
        '
        'pctVolumeColour
        '
        Me.pctVolumeColour.BackColor = System.Drawing.Color.White
        Me.pctVolumeColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctVolumeColour.Enabled = False
        Me.pctVolumeColour.Location = New System.Drawing.Point(178, 250)
        Me.pctVolumeColour.Name = "pctVolumeColour"
        Me.pctVolumeColour.Size = New System.Drawing.Size(166, 20)
        Me.pctVolumeColour.TabIndex = 26
        Me.pctVolumeColour.TabStop = False
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(347, 249)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(29, 22)
        Me.Button8.TabIndex = 3
        Me.Button8.TabStop = False
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 253)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 14)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Volume"
        '
        'pctHorizontalSeparatorColour
        '
        Me.pctHorizontalSeparatorColour.BackColor = System.Drawing.Color.White
        Me.pctHorizontalSeparatorColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctHorizontalSeparatorColour.Enabled = False
        Me.pctHorizontalSeparatorColour.Location = New System.Drawing.Point(178, 389)
        Me.pctHorizontalSeparatorColour.Name = "pctHorizontalSeparatorColour"
        Me.pctHorizontalSeparatorColour.Size = New System.Drawing.Size(166, 20)
        Me.pctHorizontalSeparatorColour.TabIndex = 23
        Me.pctHorizontalSeparatorColour.TabStop = False
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(347, 388)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(29, 22)
        Me.Button7.TabIndex = 7
        Me.Button7.TabStop = False
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 392)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 14)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Horizontal Separator"
        '
        'pctForegroundColour
        '
        Me.pctForegroundColour.BackColor = System.Drawing.Color.White
        Me.pctForegroundColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctForegroundColour.Enabled = False
        Me.pctForegroundColour.Location = New System.Drawing.Point(178, 291)
        Me.pctForegroundColour.Name = "pctForegroundColour"
        Me.pctForegroundColour.Size = New System.Drawing.Size(166, 20)
        Me.pctForegroundColour.TabIndex = 17
        Me.pctForegroundColour.TabStop = False
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(347, 290)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(29, 22)
        Me.Button5.TabIndex = 4
        Me.Button5.TabStop = False
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 294)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 14)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Foreground"
        '
        'pctGridColour
        '
        Me.pctGridColour.BackColor = System.Drawing.Color.White
        Me.pctGridColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctGridColour.Enabled = False
        Me.pctGridColour.Location = New System.Drawing.Point(178, 345)
        Me.pctGridColour.Name = "pctGridColour"
        Me.pctGridColour.Size = New System.Drawing.Size(166, 20)
        Me.pctGridColour.TabIndex = 14
        Me.pctGridColour.TabStop = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(347, 344)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(29, 22)
        Me.Button3.TabIndex = 6
        Me.Button3.TabStop = False
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 348)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 14)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Grid"
        '
        'pctBackgroundColour
        '
        Me.pctBackgroundColour.BackColor = System.Drawing.Color.White
        Me.pctBackgroundColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctBackgroundColour.Enabled = False
        Me.pctBackgroundColour.Location = New System.Drawing.Point(178, 319)
        Me.pctBackgroundColour.Name = "pctBackgroundColour"
        Me.pctBackgroundColour.Size = New System.Drawing.Size(166, 20)
        Me.pctBackgroundColour.TabIndex = 11
        Me.pctBackgroundColour.TabStop = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(347, 318)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 22)
        Me.Button2.TabIndex = 5
        Me.Button2.TabStop = False
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 321)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Background"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.pctDownColour)
        Me.Panel2.Controls.Add(Me.lblColor1)
        Me.Panel2.Controls.Add(Me.btnColour1)
        Me.Panel2.Controls.Add(Me.pctUpColour)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.pctCandleWickColour)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Location = New System.Drawing.Point(-1, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(395, 93)
        Me.Panel2.TabIndex = 3
        '
        'pctDownColour
        '
        Me.pctDownColour.BackColor = System.Drawing.Color.White
        Me.pctDownColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctDownColour.Enabled = False
        Me.pctDownColour.Location = New System.Drawing.Point(178, 35)
        Me.pctDownColour.Name = "pctDownColour"
        Me.pctDownColour.Size = New System.Drawing.Size(166, 20)
        Me.pctDownColour.TabIndex = 8
        Me.pctDownColour.TabStop = False
        '
        'lblColor1
        '
        Me.lblColor1.AutoSize = True
        Me.lblColor1.Location = New System.Drawing.Point(14, 12)
        Me.lblColor1.Name = "lblColor1"
        Me.lblColor1.Size = New System.Drawing.Size(72, 14)
        Me.lblColor1.TabIndex = 3
        Me.lblColor1.Text = "Candle Up"
        '
        'btnColour1
        '
        Me.btnColour1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColour1.Location = New System.Drawing.Point(347, 9)
        Me.btnColour1.Name = "btnColour1"
        Me.btnColour1.Size = New System.Drawing.Size(29, 22)
        Me.btnColour1.TabIndex = 0
        Me.btnColour1.TabStop = False
        Me.btnColour1.Text = "..."
        Me.btnColour1.UseVisualStyleBackColor = False
        '
        'pctUpColour
        '
        Me.pctUpColour.BackColor = System.Drawing.Color.White
        Me.pctUpColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctUpColour.Enabled = False
        Me.pctUpColour.Location = New System.Drawing.Point(178, 9)
        Me.pctUpColour.Name = "pctUpColour"
        Me.pctUpColour.Size = New System.Drawing.Size(166, 20)
        Me.pctUpColour.TabIndex = 5
        Me.pctUpColour.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Candle Down"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(347, 34)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 22)
        Me.Button1.TabIndex = 1
        Me.Button1.TabStop = False
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'pctCandleWickColour
        '
        Me.pctCandleWickColour.BackColor = System.Drawing.Color.White
        Me.pctCandleWickColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctCandleWickColour.Enabled = False
        Me.pctCandleWickColour.Location = New System.Drawing.Point(178, 61)
        Me.pctCandleWickColour.Name = "pctCandleWickColour"
        Me.pctCandleWickColour.Size = New System.Drawing.Size(166, 20)
        Me.pctCandleWickColour.TabIndex = 20
        Me.pctCandleWickColour.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 14)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Candle Wick"
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(347, 60)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(29, 22)
        Me.Button6.TabIndex = 2
        Me.Button6.TabStop = False
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(-1, 280)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(394, 98)
        Me.Panel3.TabIndex = 6
        '
        'cmdResetToDefault
        '
        Me.cmdResetToDefault.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdResetToDefault.Location = New System.Drawing.Point(12, 445)
        Me.cmdResetToDefault.Name = "cmdResetToDefault"
        Me.cmdResetToDefault.Size = New System.Drawing.Size(145, 25)
        Me.cmdResetToDefault.TabIndex = 1
        Me.cmdResetToDefault.Text = "Reset to Default"
        Me.cmdResetToDefault.UseVisualStyleBackColor = True
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(318, 445)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 25)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(224, 445)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 25)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmColours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(419, 479)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdResetToDefault)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColours"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Colour Scheme"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.pctLineColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.pctBarDownColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctBarUpColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctVolumeColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctHorizontalSeparatorColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctForegroundColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctGridColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctBackgroundColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pctDownColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctUpColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCandleWickColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pctUpColour As System.Windows.Forms.PictureBox
    Friend WithEvents btnColour1 As System.Windows.Forms.Button
    Friend WithEvents lblColor1 As System.Windows.Forms.Label
    Friend WithEvents pctDownColour As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pctGridColour As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pctBackgroundColour As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdResetToDefault As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pctForegroundColour As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pctCandleWickColour As System.Windows.Forms.PictureBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pctHorizontalSeparatorColour As System.Windows.Forms.PictureBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pctVolumeColour As System.Windows.Forms.PictureBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents pctLineColour As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents pctBarDownColour As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents pctBarUpColour As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
