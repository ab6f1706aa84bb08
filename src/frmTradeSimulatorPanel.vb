' Picks a random security for a trade-simulator game and opens it in a chart. A button click walks
' every folder below the last security path. Each folder holding a MASTER file is read as a
' Portfolio, and its long-history securities are listed in the grid. One grid row is then chosen
' at random and opened in game mode. The shared portfolio field is overwritten by each scanned
' folder and finally points at the folder of the chosen security.
Imports System.IO
Imports ActiproSoftware.UIStudio
Public Class frmTradeSimulatorPanel

    Private Sub frmTradeSimulatorPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Owned by the main MDI window and kept TopMost, so the panel stays above the charts it
        ' opens.
        Me.Owner = VelriVia.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        Me.TopMost = True

    End Sub

    Dim portfolio As Portfolio
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DataGridView1.Rows.Clear()
        Application.DoEvents()
        Dim i As Integer
        Dim lastsecuritydirectory As String
        Dim lastsecuritypath As String
        lastsecuritypath = GetLastSecurityPath()
        ' The file count stored in i is never read afterwards.
        i = My.Computer.FileSystem.GetDirectoryInfo(lastsecuritypath).GetFiles("*.*").Length
        Dim folder As New DirectoryInfo(lastsecuritypath)
        SearchInDirectories(folder.GetDirectories())
        Dim rndNumber As Integer
        ' If no folder produced a qualifying security, the game is not started.
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        Randomize()
        ' Rnd returns a value in [0, 1), so the index runs from 0 to Count-1; with 5 rows and Rnd
        ' 0.73, 5 × 0.73 = 3.65 gives row 3.
        rndNumber = CInt(Int(DataGridView1.Rows.Count * Rnd()))
        OpenSecurityForGame(rndNumber)
        ' Cells(2) is read as the full file path, so the code depends on FileName being the third
        ' grid column.
        lastsecuritydirectory = My.Computer.FileSystem.GetParentPath(DataGridView1.Rows(rndNumber).Cells(2).Value)
        portfolio = New Portfolio(lastsecuritydirectory, True, False)
        MsgBox(" Done...")
    End Sub

    ''' <summary>
    ''' Child folders are searched before their parent is processed, so deeper folders list their
    ''' rows first. The name check only skips the excluded folder itself, not its subfolders.
    ''' </summary>
    Private Sub SearchInDirectories(ByVal subDirs As DirectoryInfo())
        Dim subDir As DirectoryInfo
        Dim childDirs As DirectoryInfo()
        Dim srrB As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(srrB, MAX_PATH)

        For Each subDir In subDirs
            childDirs = subDir.GetDirectories()
            If Not childDirs.Length = 0 Then
                SearchInDirectories(childDirs)
            End If
            If subDir.Name = "VelriVia Info" Or subDir.Name = "VelriVia Data" Or subDir.Name = "MSSmart" Then
            Else
                ProcessFolder(subDir.FullName)
            End If
        Next
    End Sub

    Private Sub ProcessFolder(ByVal FLDR As String)
        Dim decrypter As Simple3Des = New Simple3Des("147852")
        ' Only folders with a MASTER file are treated as security folders.
        If My.Computer.FileSystem.FileExists(FLDR + "\MASTER") Then
            portfolio = New Portfolio(FLDR, True, False)
            Dim trSecurity As MetaStock.Data.MetafileIO.Metafile
            For i As Integer = 0 To portfolio.SecurityCount - 1
                trSecurity = portfolio.Security(i)
                ' Keeps securities whose first and last dates are more than 2000 days apart, which
                ' is about 5.5 years of data.
                If DateAndTime.DateDiff(DateInterval.[Day], trSecurity.FDate, trSecurity.LDate) > 2000 Then
                    DataGridView1.Rows.Add()
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells("Name").Value = trSecurity.Name
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells("Symbol").Value = trSecurity.Symbol
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells("FileName").Value = FLDR + "\" + trSecurity.FileName
                End If
            Next
        End If
    End Sub
    Private Sub OpenSecurityForGame(ByVal value As Integer)
        Dim frm As New frmShowChart
        frm.MdiParent = My.Forms.MDIParent
        frm.GameMode = True
        ' Cells(2) holds the file path and Cells(1) the symbol. The chart is given disguised name
        ' and symbol values so the real security is not shown.
        frm.sSelectedSymbol = Trim(DataGridView1.Rows(value).Cells(2).Value)
        frm.MFsSelectedPath = My.Computer.FileSystem.GetParentPath(DataGridView1.Rows(value).Cells(2).Value) & "\"
        frm.MFsSelectedSymbol = DataGridView1.Rows(value).Cells(1).Value
        frm.MFsSelectedName = "TRADE-SIMULATOR"
        frm.MFsSelectedFile = Trim(DataGridView1.Rows(value).Cells(2).Value)
        frm.GameSecurityName = "TRADE-SIMULATOR"
        frm.GameSecuritySymbol = "TS"

        Application.DoEvents()
        ' The global ApplyingTemplate and ResettingView flags are saved, forced for the load, and
        ' then restored, so other charts see their previous values.
        Dim gTempR1 As Boolean = ApplyingTemplate
        Dim gTempR2 As Boolean = ResettingView
        ApplyingTemplate = False
        ResettingView = True
        'For updating chart colours
        UpdateChartColoursForReSeting = True

        frm.LoadSecurityData()

        UpdateChartColoursForReSeting = False

        ApplyingTemplate = gTempR1
        ResettingView = gTempR2
        Application.DoEvents()
        With VelriVia.MDIParent
            ' Without an FileMCI3 file, all three periodicity controls (both menu sets and the bar
            ' commands) are reset to Daily so they agree.
            If Not My.Computer.FileSystem.FileExists(frm.FileMCI3) Then
                .DailyToolStripMenuItem.Checked = True
                .WeeklyToolStripMenuItem.Checked = False
                .MonthlyToolStripMenuItem.Checked = False
                .QuarterlyToolStripMenuItem.Checked = False
                .YearlyToolStripMenuItem.Checked = False
                .mnuDaily.Checked = True
                .mnuWeekly.Checked = False
                .mnuMonthly.Checked = False
                .mnuQuarterly.Checked = False
                .mnuYearly.Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Daily"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
                CType(.BarManager1.Commands("ViewPeriodicity.Weekly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Monthly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Quarterly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Yearly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False

            End If
        End With
        Me.Focus()
    End Sub

End Class
