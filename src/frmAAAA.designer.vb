<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAAAA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAAAA))
        Me.AxStockChartX1 = New AxSTOCKCHARTXLib.AxStockChartX
        CType(Me.AxStockChartX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxStockChartX1
        '
        Me.AxStockChartX1.Enabled = True
        Me.AxStockChartX1.Location = New System.Drawing.Point(12, 12)
        Me.AxStockChartX1.Name = "AxStockChartX1"
        Me.AxStockChartX1.OcxState = CType(resources.GetObject("AxStockChartX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxStockChartX1.Size = New System.Drawing.Size(471, 237)
        Me.AxStockChartX1.TabIndex = 0
        '
        'frmAAAA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 261)
        Me.Controls.Add(Me.AxStockChartX1)
        Me.Name = "frmAAAA"
        Me.ShowInTaskbar = False
        Me.Text = "frmAAAA"
        CType(Me.AxStockChartX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxStockChartX1 As AxSTOCKCHARTXLib.AxStockChartX
End Class
