<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFunctionProperties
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
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdApply = New System.Windows.Forms.Button
        Me.Parameters0 = New System.Windows.Forms.TabControl
        Me.tbParameters = New System.Windows.Forms.TabPage
        Me.cmbFunctionType = New System.Windows.Forms.ComboBox
        Me.Parameters0.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(11, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(284, 228)
        Me.ListBox1.TabIndex = 4
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(602, 248)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 25)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(509, 248)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(88, 25)
        Me.cmdApply.TabIndex = 6
        Me.cmdApply.Text = "Apply"
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'Parameters0
        '
        Me.Parameters0.Controls.Add(Me.tbParameters)
        Me.Parameters0.Location = New System.Drawing.Point(294, 11)
        Me.Parameters0.Name = "Parameters0"
        Me.Parameters0.SelectedIndex = 0
        Me.Parameters0.Size = New System.Drawing.Size(400, 231)
        Me.Parameters0.TabIndex = 5
        '
        'tbParameters
        '
        Me.tbParameters.Location = New System.Drawing.Point(4, 25)
        Me.tbParameters.Name = "tbParameters"
        Me.tbParameters.Padding = New System.Windows.Forms.Padding(3)
        Me.tbParameters.Size = New System.Drawing.Size(392, 202)
        Me.tbParameters.TabIndex = 0
        Me.tbParameters.Text = "Parameters"
        Me.tbParameters.UseVisualStyleBackColor = True
        '
        'cmbFunctionType
        '
        Me.cmbFunctionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunctionType.FormattingEnabled = True
        Me.cmbFunctionType.Items.AddRange(New Object() {"Indicator", "Function", "Pattern", "Source"})
        Me.cmbFunctionType.Location = New System.Drawing.Point(11, 249)
        Me.cmbFunctionType.Name = "cmbFunctionType"
        Me.cmbFunctionType.Size = New System.Drawing.Size(276, 24)
        Me.cmbFunctionType.TabIndex = 8
        Me.cmbFunctionType.Visible = False
        '
        'frmFunctionProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(703, 282)
        Me.Controls.Add(Me.cmbFunctionType)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.Parameters0)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFunctionProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Add Function"
        Me.Parameters0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents Parameters0 As System.Windows.Forms.TabControl
    Friend WithEvents tbParameters As System.Windows.Forms.TabPage
    Friend WithEvents cmbFunctionType As System.Windows.Forms.ComboBox
End Class
