<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApplyToChartColours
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApplyToChartColours))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblNeutral = New System.Windows.Forms.Label
        Me.lblUp = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pctDown = New System.Windows.Forms.PictureBox
        Me.btnDown = New System.Windows.Forms.Button
        Me.pctNeutral = New System.Windows.Forms.PictureBox
        Me.btnNeutral = New System.Windows.Forms.Button
        Me.pctUp = New System.Windows.Forms.PictureBox
        Me.btnUp = New System.Windows.Forms.Button
        Me.lblDown = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Panel1.SuspendLayout()
        CType(Me.pctDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctNeutral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(303, 127)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblNeutral
        '
        Me.lblNeutral.AutoSize = True
        Me.lblNeutral.BackColor = System.Drawing.Color.White
        Me.lblNeutral.Location = New System.Drawing.Point(22, 57)
        Me.lblNeutral.Name = "lblNeutral"
        Me.lblNeutral.Size = New System.Drawing.Size(55, 16)
        Me.lblNeutral.TabIndex = 44
        Me.lblNeutral.Text = "Neutral"
        '
        'lblUp
        '
        Me.lblUp.AutoSize = True
        Me.lblUp.BackColor = System.Drawing.Color.White
        Me.lblUp.Location = New System.Drawing.Point(23, 27)
        Me.lblUp.Name = "lblUp"
        Me.lblUp.Size = New System.Drawing.Size(25, 16)
        Me.lblUp.TabIndex = 42
        Me.lblUp.Text = "Up"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pctDown)
        Me.Panel1.Controls.Add(Me.btnDown)
        Me.Panel1.Controls.Add(Me.pctNeutral)
        Me.Panel1.Controls.Add(Me.btnNeutral)
        Me.Panel1.Controls.Add(Me.pctUp)
        Me.Panel1.Controls.Add(Me.btnUp)
        Me.Panel1.Location = New System.Drawing.Point(10, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(381, 104)
        Me.Panel1.TabIndex = 46
        '
        'pctDown
        '
        Me.pctDown.BackColor = System.Drawing.Color.Red
        Me.pctDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctDown.Enabled = False
        Me.pctDown.Location = New System.Drawing.Point(99, 73)
        Me.pctDown.Name = "pctDown"
        Me.pctDown.Size = New System.Drawing.Size(231, 18)
        Me.pctDown.TabIndex = 17
        Me.pctDown.TabStop = False
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown.Location = New System.Drawing.Point(338, 73)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(29, 19)
        Me.btnDown.TabIndex = 16
        Me.btnDown.Text = "..."
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'pctNeutral
        '
        Me.pctNeutral.BackColor = System.Drawing.Color.White
        Me.pctNeutral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctNeutral.Enabled = False
        Me.pctNeutral.Location = New System.Drawing.Point(99, 43)
        Me.pctNeutral.Name = "pctNeutral"
        Me.pctNeutral.Size = New System.Drawing.Size(231, 18)
        Me.pctNeutral.TabIndex = 14
        Me.pctNeutral.TabStop = False
        '
        'btnNeutral
        '
        Me.btnNeutral.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNeutral.Location = New System.Drawing.Point(338, 43)
        Me.btnNeutral.Name = "btnNeutral"
        Me.btnNeutral.Size = New System.Drawing.Size(29, 19)
        Me.btnNeutral.TabIndex = 13
        Me.btnNeutral.Text = "..."
        Me.btnNeutral.UseVisualStyleBackColor = False
        '
        'pctUp
        '
        Me.pctUp.BackColor = System.Drawing.Color.Lime
        Me.pctUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctUp.Enabled = False
        Me.pctUp.Location = New System.Drawing.Point(99, 13)
        Me.pctUp.Name = "pctUp"
        Me.pctUp.Size = New System.Drawing.Size(231, 18)
        Me.pctUp.TabIndex = 11
        Me.pctUp.TabStop = False
        '
        'btnUp
        '
        Me.btnUp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp.Location = New System.Drawing.Point(338, 13)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(29, 19)
        Me.btnUp.TabIndex = 10
        Me.btnUp.Text = "..."
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'lblDown
        '
        Me.lblDown.AutoSize = True
        Me.lblDown.BackColor = System.Drawing.Color.White
        Me.lblDown.Location = New System.Drawing.Point(22, 87)
        Me.lblDown.Name = "lblDown"
        Me.lblDown.Size = New System.Drawing.Size(44, 16)
        Me.lblDown.TabIndex = 47
        Me.lblDown.Text = "Down"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(209, 127)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 25)
        Me.cmdOK.TabIndex = 48
        Me.cmdOK.Text = "Ok"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmApplyToChartColours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(402, 162)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblDown)
        Me.Controls.Add(Me.lblNeutral)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmApplyToChartColours"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Set Colours"
        Me.Panel1.ResumeLayout(False)
        CType(Me.pctDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctNeutral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblNeutral As System.Windows.Forms.Label
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDown As System.Windows.Forms.Label
    Friend WithEvents pctDown As System.Windows.Forms.PictureBox
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents pctNeutral As System.Windows.Forms.PictureBox
    Friend WithEvents btnNeutral As System.Windows.Forms.Button
    Friend WithEvents pctUp As System.Windows.Forms.PictureBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
