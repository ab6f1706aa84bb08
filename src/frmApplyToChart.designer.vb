<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApplyToChart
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DTDTCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim Col1CellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim Col2CellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim Col3CellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim Col4CellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim Col5CellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim Col6CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim Col7CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim Col8CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim Col9CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim Col10CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim ColumnHeadersDefaultCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim RowHeadersDefaultCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim RowsDefaultCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DTDTCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle
        Col1CellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        Col2CellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        Col3CellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        Col4CellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        Col5CellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        Col6CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Col7CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Col8CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Col9CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Col10CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApplyToChart))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.NM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SMBL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DTDT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COL10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FLNM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Filler = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblLoadingData = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnExportToCSV = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Window
        ColumnHeadersDefaultCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        ColumnHeadersDefaultCellStyle21.BackColor = System.Drawing.SystemColors.Control
        ColumnHeadersDefaultCellStyle21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ColumnHeadersDefaultCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        ColumnHeadersDefaultCellStyle21.SelectionBackColor = System.Drawing.SystemColors.ControlDark
        ColumnHeadersDefaultCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        ColumnHeadersDefaultCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = ColumnHeadersDefaultCellStyle21
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NM, Me.SMBL, Me.DTDT, Me.DT, Me.COL1, Me.COL2, Me.COL3, Me.COL4, Me.COL5, Me.COL6, Me.COL7, Me.COL8, Me.COL9, Me.COL10, Me.FLNM, Me.Filler})
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.GridColor = System.Drawing.Color.LightGray
        Me.DataGridView1.Location = New System.Drawing.Point(10, 117)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        RowHeadersDefaultCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        RowHeadersDefaultCellStyle2.BackColor = System.Drawing.SystemColors.Control
        RowHeadersDefaultCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RowHeadersDefaultCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        RowHeadersDefaultCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        RowHeadersDefaultCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        RowHeadersDefaultCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = RowHeadersDefaultCellStyle2
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        RowsDefaultCellStyle3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.RowsDefaultCellStyle = RowsDefaultCellStyle3
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(381, 49)
        Me.DataGridView1.TabIndex = 1
        Me.DataGridView1.Visible = False
        '
        'NM
        '
        Me.NM.HeaderText = "Name"
        Me.NM.Name = "NM"
        Me.NM.ReadOnly = True
        Me.NM.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NM.Visible = False
        Me.NM.Width = 250
        '
        'SMBL
        '
        Me.SMBL.HeaderText = "Symbol"
        Me.SMBL.Name = "SMBL"
        Me.SMBL.ReadOnly = True
        Me.SMBL.Visible = False
        '
        'DTDT
        '
        DTDTCellStyle4.Format = "s"
        DTDTCellStyle4.NullValue = Nothing
        Me.DTDT.DefaultCellStyle = DTDTCellStyle4
        Me.DTDT.HeaderText = "DTDT"
        Me.DTDT.Name = "DTDT"
        Me.DTDT.ReadOnly = True
        Me.DTDT.Visible = False
        '
        'DT
        '
        Col1CellStyle5.NullValue = Nothing
        Me.DT.DefaultCellStyle = Col1CellStyle5
        Me.DT.HeaderText = "Date"
        Me.DT.Name = "DT"
        Me.DT.ReadOnly = True
        Me.DT.Width = 125
        '
        'COL1
        '
        Col2CellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL1.DefaultCellStyle = Col2CellStyle6
        Me.COL1.HeaderText = "Column 1"
        Me.COL1.Name = "COL1"
        Me.COL1.ReadOnly = True
        Me.COL1.Width = 85
        '
        'COL2
        '
        Col3CellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL2.DefaultCellStyle = Col3CellStyle7
        Me.COL2.HeaderText = "Column 2"
        Me.COL2.Name = "COL2"
        Me.COL2.ReadOnly = True
        Me.COL2.Width = 85
        '
        'COL3
        '
        Col4CellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL3.DefaultCellStyle = Col4CellStyle8
        Me.COL3.HeaderText = "Column 3"
        Me.COL3.Name = "COL3"
        Me.COL3.ReadOnly = True
        Me.COL3.Width = 85
        '
        'COL4
        '
        Col5CellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL4.DefaultCellStyle = Col5CellStyle9
        Me.COL4.HeaderText = "Column 4"
        Me.COL4.Name = "COL4"
        Me.COL4.ReadOnly = True
        Me.COL4.Width = 85
        '
        'COL5
        '
        Col6CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL5.DefaultCellStyle = Col6CellStyle
        Me.COL5.HeaderText = "Column 5"
        Me.COL5.Name = "COL5"
        Me.COL5.ReadOnly = True
        Me.COL5.Width = 85
        '
        'COL6
        '
        Col7CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL6.DefaultCellStyle = Col7CellStyle
        Me.COL6.HeaderText = "Column 6"
        Me.COL6.Name = "COL6"
        Me.COL6.ReadOnly = True
        Me.COL6.Width = 85
        '
        'COL7
        '
        Col8CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL7.DefaultCellStyle = Col8CellStyle
        Me.COL7.HeaderText = "Column 7"
        Me.COL7.Name = "COL7"
        Me.COL7.ReadOnly = True
        Me.COL7.Width = 85
        '
        'COL8
        '
        Col9CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL8.DefaultCellStyle = Col9CellStyle
        Me.COL8.HeaderText = "Column 8"
        Me.COL8.Name = "COL8"
        Me.COL8.ReadOnly = True
        Me.COL8.Width = 85
        '
        'COL9
        '
        Col10CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL9.DefaultCellStyle = Col10CellStyle
        Me.COL9.HeaderText = "Column 9"
        Me.COL9.Name = "COL9"
        Me.COL9.ReadOnly = True
        Me.COL9.Width = 85
        '
        'COL10
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COL10.DefaultCellStyle = DataGridViewCellStyle31
        Me.COL10.HeaderText = "Column 10"
        Me.COL10.Name = "COL10"
        Me.COL10.ReadOnly = True
        Me.COL10.Width = 85
        '
        'FLNM
        '
        Me.FLNM.HeaderText = "FileName"
        Me.FLNM.Name = "FLNM"
        Me.FLNM.ReadOnly = True
        Me.FLNM.Visible = False
        '
        'Filler
        '
        Me.Filler.HeaderText = ""
        Me.Filler.Name = "Filler"
        Me.Filler.ReadOnly = True
        Me.Filler.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(303, 176)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblLoadingData
        '
        Me.lblLoadingData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblLoadingData.BackColor = System.Drawing.Color.White
        Me.lblLoadingData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoadingData.Location = New System.Drawing.Point(10, 117)
        Me.lblLoadingData.Name = "lblLoadingData"
        Me.lblLoadingData.Size = New System.Drawing.Size(381, 49)
        Me.lblLoadingData.TabIndex = 9
        Me.lblLoadingData.Text = "Processing..."
        Me.lblLoadingData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(10, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(381, 104)
        Me.Panel1.TabIndex = 46
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 125)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(377, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 50
        Me.PictureBox1.TabStop = False
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(184, 176)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(121, 25)
        Me.btnApply.TabIndex = 52
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        Me.btnApply.Visible = False
        '
        'btnExportToCSV
        '
        Me.btnExportToCSV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExportToCSV.Location = New System.Drawing.Point(10, 176)
        Me.btnExportToCSV.Name = "btnExportToCSV"
        Me.btnExportToCSV.Size = New System.Drawing.Size(121, 25)
        Me.btnExportToCSV.TabIndex = 53
        Me.btnExportToCSV.Text = "Export to CSV"
        Me.btnExportToCSV.UseVisualStyleBackColor = True
        Me.btnExportToCSV.Visible = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'frmApplyToChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(402, 210)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnExportToCSV)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblLoadingData)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmApplyToChart"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Set Colours"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblLoadingData As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents NM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMBL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DTDT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FLNM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Filler As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnExportToCSV As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
