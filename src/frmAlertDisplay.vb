''' <summary>
''' Opens a chart child window for the security named by this form's file name, symbol and name
''' fields, then closes itself. The open handler saves the global ApplyingTemplate and ResettingView
''' flags, sets them around LoadSecurityData, then restores them. It also resets the main window's
''' periodicity menus and toolbar commands to Daily when the chart's FileMCI3 file is missing.
''' </summary>
Public Class frmAlertDisplay

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' Hiding first and calling DoEvents lets pending messages be processed before the chart
        ' load runs on the UI thread.
        Me.Hide()
        My.Application.DoEvents()
        Dim frmShowChart As New frmShowChart()
        frmShowChart.MdiParent = My.Forms.MDIParent
        frmShowChart.sSelectedSymbol = txtFileName.Text
        ' GetParentPath returns the file's folder without a trailing separator, so
        ' "C:\Data\ABC.dat" gives "C:\Data", and the appended backslash makes it "C:\Data\".
        frmShowChart.MFsSelectedPath = My.Computer.FileSystem.GetParentPath(txtFileName.Text) & "\"
        frmShowChart.MFsSelectedSymbol = txtSymbol.Text
        frmShowChart.MFsSelectedName = txtName.Text
        frmShowChart.MFsSelectedFile = txtFileName.Text
        My.Application.DoEvents()
        Dim mdiMain As MDIParent
        ' The flags are saved so LoadSecurityData runs as a view reset without template
        ' application, and the caller's values are restored afterwards.
        Dim bTemp As Boolean = ApplyingTemplate
        Dim bResettingView As Boolean = ResettingView

        ApplyingTemplate = False
        ResettingView = True
        UpdateChartColoursForReSeting = True
        frmShowChart.LoadSecurityData()
        UpdateChartColoursForReSeting = False
        ApplyingTemplate = bTemp
        ResettingView = bResettingView
        My.Application.DoEvents()

        mdiMain = My.Forms.MDIParent
        ' With no FileMCI3 file, both menu sets and the toolbar commands are all set to Daily so
        ' the three agree.
        If Not My.Computer.FileSystem.FileExists(frmShowChart.FileMCI3) Then
            mdiMain.DailyToolStripMenuItem.Checked = True
            mdiMain.WeeklyToolStripMenuItem.Checked = False
            mdiMain.MonthlyToolStripMenuItem.Checked = False
            mdiMain.QuarterlyToolStripMenuItem.Checked = False
            mdiMain.YearlyToolStripMenuItem.Checked = False

            mdiMain.mnuDaily.Checked = True
            mdiMain.mnuWeekly.Checked = False
            mdiMain.mnuMonthly.Checked = False
            mdiMain.mnuQuarterly.Checked = False
            mdiMain.mnuYearly.Checked = False

            CType(mdiMain.BarManager1.Commands("ViewPeriodicity.Daily"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
            CType(mdiMain.BarManager1.Commands("ViewPeriodicity.Weekly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
            CType(mdiMain.BarManager1.Commands("ViewPeriodicity.Monthly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
            CType(mdiMain.BarManager1.Commands("ViewPeriodicity.Quarterly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
            CType(mdiMain.BarManager1.Commands("ViewPeriodicity.Yearly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
        End If
        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmAlertDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Making the MDI window the owner keeps this form above it and minimizes it along with it.
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub
End Class
