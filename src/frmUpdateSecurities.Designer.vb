<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateSecurities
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateSecurities))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTop = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblMiddle = New System.Windows.Forms.Label
        Me.lblBottom = New System.Windows.Forms.Label
        Me.pctRoll = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pctRoll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblTop)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(-1, 107)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(457, 71)
        Me.Panel1.TabIndex = 16
        Me.Panel1.UseWaitCursor = True
        '
        'lblTop
        '
        Me.lblTop.Location = New System.Drawing.Point(10, 5)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(434, 23)
        Me.lblTop.TabIndex = 16
        Me.lblTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTop.UseWaitCursor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblMiddle)
        Me.GroupBox1.Controls.Add(Me.lblBottom)
        Me.GroupBox1.Location = New System.Drawing.Point(4, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(446, 61)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.UseWaitCursor = True
        '
        'lblMiddle
        '
        Me.lblMiddle.Location = New System.Drawing.Point(6, 23)
        Me.lblMiddle.Name = "lblMiddle"
        Me.lblMiddle.Size = New System.Drawing.Size(434, 23)
        Me.lblMiddle.TabIndex = 18
        Me.lblMiddle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMiddle.UseWaitCursor = True
        '
        'lblBottom
        '
        Me.lblBottom.Location = New System.Drawing.Point(6, 36)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(434, 23)
        Me.lblBottom.TabIndex = 17
        Me.lblBottom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBottom.UseWaitCursor = True
        '
        'pctRoll
        '
        Me.pctRoll.Image = CType(resources.GetObject("pctRoll.Image"), System.Drawing.Image)
        Me.pctRoll.Location = New System.Drawing.Point(110, 21)
        Me.pctRoll.Name = "pctRoll"
        Me.pctRoll.Size = New System.Drawing.Size(235, 67)
        Me.pctRoll.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctRoll.TabIndex = 26
        Me.pctRoll.TabStop = False
        Me.pctRoll.UseWaitCursor = True
        '
        'frmUpdateSecurities
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(454, 169)
        Me.Controls.Add(Me.pctRoll)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdateSecurities"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Scanning..."
        Me.UseWaitCursor = True
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pctRoll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTop As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents pctRoll As System.Windows.Forms.PictureBox
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents lblMiddle As System.Windows.Forms.Label
End Class
