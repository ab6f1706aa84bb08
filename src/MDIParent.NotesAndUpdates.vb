Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports ADODB
Imports System.Threading
Imports System.IO.Compression
Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the active chart between the "Standard" and "Heikin-Ashi" methods. An active
    ''' frmShowChart child must exist, because the cast result is used without a check. Any value
    ''' other than "Standard" checks the Heikin-Ashi command, but the string itself is stored as it
    ''' was passed.
    ''' </summary>
    Public Sub ChangeChartMethod(ByVal MTHD As String)
        Dim FRM As frmShowChart
        FRM = ActiveMdiChild
        With FRM.VelriVia
            If MTHD = "Standard" Then
                CType(Me.BarManager1.Commands("ViewChartMethod.Standard"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
                CType(Me.BarManager1.Commands("ViewChartMethod.Heikin-Ashi"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
            Else
                CType(Me.BarManager1.Commands("ViewChartMethod.Standard"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
                CType(Me.BarManager1.Commands("ViewChartMethod.Heikin-Ashi"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
            End If
            ' The method is stored before the periodicity handler is re-run, so the handler sees
            ' the new value.
            FRM.vMethod = MTHD
            My.Application.DoEvents()
            ' Re-invokes the handler for the chart's current periodicity. A periodicity outside
            ' these five cases re-runs nothing, and only the stored method and the check marks
            ' change.
            Select Case FRM.vPeriodicity
                Case "Daily"
                    DailyToolStripMenuItem_Click(Nothing, Nothing)
                Case "Weekly"
                    WeeklyToolStripMenuItem_Click(Nothing, Nothing)
                Case "Monthly"
                    MonthlyToolStripMenuItem_Click(Nothing, Nothing)
                Case "Quarterly"
                    QuarterlyToolStripMenuItem_Click(Nothing, Nothing)
                Case "Yearly"
                    YearlyToolStripMenuItem_Click(Nothing, Nothing)
            End Select
        End With
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Re-opens each RTF file in the system directory's mcsn folder as a sticky-note window named
    ''' after a free number from NewStickyNoteNumber. Each file is deleted once its note is open.
    ''' </summary>
    Private Sub LoadStickyNotes()
        ' ReDim discards earlier entries, so all 5000 numbers count as free again. Slot 0 is never
        ' handed out, because numbering starts at 1.
        ReDim StickuNotesCounter(5000)
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(sb, MAX_PATH)
        If Not My.Computer.FileSystem.DirectoryExists(sb.ToString & "\mcsn") Then Exit Sub
 
        Dim TMP As String
        Dim refresh As frmStickyNotes2
        Dim cntr As Integer
        Dim key As String
        ' In name order, so that each note gets its own number (and place) back: Mono lists a
        ' folder in its own order.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(sb.ToString & "\mcsn").OrderBy(Function(f) f, StringComparer.Ordinal)
            TMP = foundFile

            cntr = NewStickyNoteNumber()
            ' Zero means every number is taken. Loading stops there, and the files not yet read
            ' stay on disk.
            If cntr = 0 Then Exit Sub
            ' The number is padded to five digits: 7 gives "StickyNote00007".
            key = "StickyNote" + Format(cntr, "00000")
            refresh = New frmStickyNotes2
            With refresh
                .RichTextBox1.LoadFile(TMP, RichTextBoxStreamType.RichText)
                .Show()
                .Name = key
                FormToRegistry.GetFormSize(refresh)
            End With

            refresh = Nothing
            ' Recording the key here marks the number as taken, so the next call to
            ' NewStickyNoteNumber skips it.
            StickuNotesCounter(cntr) = key
            My.Application.DoEvents()
            ' Deleting the file after its note is shown means a second run of this method does not
            ' open the note twice.
            My.Computer.FileSystem.DeleteFile(TMP)
            My.Application.DoEvents()
        Next


    End Sub

    ''' <summary>
    ''' Returns the lowest index from 1 to 5000 whose slot is empty. In VB, Nothing compares equal
    ''' to "", so unassigned slots count as free. For example, with slots 1 and 2 filled, the result
    ''' is 3. StickuNotesCounter must already hold at least 5001 slots.
    ''' </summary>
    Public Function NewStickyNoteNumber() As Integer
        Dim cnt As Integer
        cnt = 0
        For cnt = 1 To 5000
            If StickuNotesCounter(cnt) = "" Then
                Exit For
            End If
        Next
        ' When no slot is free, the loop runs to completion and leaves cnt at 5001. That case is
        ' reported as 0.
        If cnt > 5000 Then Return 0
        Return cnt
    End Function

    ''' <summary>
    ''' The temp path is set before the download dialog opens. The executable is replaced only if
    ''' VelriViaUpdatesDownloadComplete is True afterwards.
    ''' </summary>
    Public Sub DownloadNewUpdates()

        VelriViaUpdates = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & Guid.NewGuid.ToString
        Dim frm As New frmDownloadDatabase
        frm.ShowDialog()
        If VelriViaUpdatesDownloadComplete = True Then

            Dim OLDProgFile As String = My.Application.Info.DirectoryPath & "\" & "oldMeta-Chart.exe"
            ' The old backup is removed first, so renaming the current executable to that name
            ' cannot collide with an existing file.
            If My.Computer.FileSystem.FileExists(OLDProgFile) Then My.Computer.FileSystem.DeleteFile(OLDProgFile)
            My.Application.DoEvents()

            Dim ProgFile As String = My.Application.Info.DirectoryPath & "\" & "VelriVia.exe"
            ' Renaming frees the executable's name, so the downloaded file can be moved onto it.
            ' The overwrite flag also covers the case where the executable was missing.
            If My.Computer.FileSystem.FileExists(ProgFile) Then My.Computer.FileSystem.RenameFile(ProgFile, "oldMeta-Chart.exe")
            My.Application.DoEvents()
            My.Computer.FileSystem.MoveFile(VelriViaUpdates, ProgFile, True)
            My.Application.DoEvents()

            frm = Nothing

            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "PROGVersion", NewVersionNumber)
            My.Application.DoEvents()

            MsgBox(" NEW Updates for VelriVia® are Downloaded     " & vbCrLf & vbCrLf & _
                   " Please Re-Start VelriVia®....    ", MsgBoxStyle.Information, "VelriVia®")
            ' Setting this flag suppresses the restore message in StatusBar1_DoubleClick. That
            ' handler, reached through LoadDefaultToolBarAndWindowsSettings, deletes the layout
            ' files and then ends the process itself.
            RestartingForNewUpdates = True
            Call LoadDefaultToolBarAndWindowsSettings()
            My.Application.DoEvents()
            End
        End If
        frm = Nothing
    End Sub

    Public Sub DownloadNewUpdates2()
        My.Application.DoEvents()
        ' Any failed precondition (running on battery, no internet, or no web connection) returns
        ' before anything is downloaded.
        If CheckForBattery() = True Then Exit Sub
        If CheckForInternetConnection() = False Then Exit Sub
        If OpenWebConnection() = False Then Exit Sub
        My.Application.DoEvents()
        Me.Refresh()

        VelriViaProg = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & Guid.NewGuid.ToString
        My.Application.DoEvents()

        ' Timer1 is stopped while the modal download dialog runs and is restarted afterwards.
        Timer1.Enabled = False
        DownloadingProgFromServer = False
        Dim FRM As New frmDownloadDatabase
        FRM.ShowDialog()
        FRM = Nothing
        DownloadingProgFromServer = False
        Timer1.Enabled = True
        My.Application.DoEvents()

        If VelriViaProgDownloadComplete = True Then
            ' ThreadProcUnZipDatabase runs the downloaded file with Shell rather than extracting
            ' anything.
            Dim thread1 As New System.Threading.Thread(AddressOf ThreadProcUnZipDatabase)
            thread1.Start()
        Else
            MsgBox("Downloading of VelriVia® Update is Interrupted       ", MsgBoxStyle.Critical, "VelriVia®")
            ' From here to the end of the method, errors are ignored, so a failed delete of the
            ' partial download goes unreported.
            On Error Resume Next
            If My.Computer.FileSystem.FileExists(VelriViaProg) Then My.Computer.FileSystem.DeleteFile(VelriViaProg)
        End If

        My.Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Runs the startup alert scan, then raises ThreadCompleted for code that polls the flag.
    ''' </summary>
    Private Sub ThreadProc()
        Call ScanSecuritiesForAlertAtStartup()
        ThreadCompleted = True
    End Sub

    ''' <summary>
    ''' Closes frmRegVerification and launches the downloaded file. If the file is missing, it
    ''' instead keeps deleting until the file is gone.
    ''' </summary>
    Private Sub ThreadProcUnZipDatabase()
        My.Application.DoEvents()
        If My.Computer.FileSystem.FileExists(VelriViaProg) Then
            frmRegVerification.Close()
            My.Application.DoEvents()
            On Error Resume Next
            Shell(VelriViaProg)
            My.Application.DoEvents()
            ' End terminates the whole process as soon as the launch raises no error.
            ' ThreadCompleted is therefore set only when the launch failed or the file was absent.
            If Err.Number = 0 Then End
            My.Application.DoEvents()

        Else
            On Error Resume Next
            While My.Computer.FileSystem.FileExists(VelriViaProg)
                My.Computer.FileSystem.DeleteFile(VelriViaProg)
            End While

        End If
        ThreadCompleted = True
    End Sub
    ''' <summary>
    ''' Starts the file and returns at once. Close only releases this Process object's handle and
    ''' does not wait for the program to exit. Any start failure is swallowed by the empty Catch.
    ''' </summary>
    Public Sub ShellandWait(ByVal ProcessPath As String)
        My.Application.DoEvents()

        Try
            Dim myProcess As New Process()

            myProcess.StartInfo.FileName = ProcessPath
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.Start()
            myProcess.Close()
            My.Application.DoEvents()

        Catch
        End Try
    End Sub

  
    ''' <summary>
    ''' Opens the group named in column 0 of the current row in frmSelectSecurityFromGroup. Its grid
    ''' is cleared first, so rows left from a previous group are not shown.
    ''' </summary>
    Private Sub DataGridView4_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGSecurityGroups.CellDoubleClick
        SendKeys.Send("{ESC}")
        My.Application.DoEvents()
        If DGSecurityGroups.Rows.Count = 0 Then Exit Sub
        Dim MainFLR As String
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(sb, MAX_PATH)
        MainFLR = (sb.ToString & "\mcg\" & DGSecurityGroups.Rows(Me.DGSecurityGroups.CurrentRow.Index).Cells(0).Value & ".g")
        With frmSelectSecurityFromGroup
            .GRPNameForViewing = DGSecurityGroups.Rows(Me.DGSecurityGroups.CurrentRow.Index).Cells(0).Value
            .DataGridView1.Rows.Clear()
            .ShowDialog()
        End With
    End Sub
    Private Sub ScanGroupWithDSSNavigator()
        If DGSecurityGroups.Rows.Count = 0 Then Exit Sub
        Dim MainFLR As String
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(sb, MAX_PATH)
        ' Group files live under the system folder's mcg directory: a group named "Banks" maps to
        ' "...\mcg\Banks.g".
        MainFLR = (sb.ToString & "\mcg\" & DGSecurityGroups.Rows(Me.DGSecurityGroups.CurrentRow.Index).Cells(0).Value & ".g")
        ' The scanner form is put into group mode: its scanner names are blanked, and it receives
        ' the group file, the group name and the number of rows in the groups grid.
        Dim FRM As New frmScanSecuritySettings
        With FRM
            .Button1.Visible = False
            .Panel4.Visible = True
            .CalledForGroupScanning = True
            .ScannerFLNM = ""
            .ScannerFLNMNM = ""
            .GroupFileName = MainFLR
            .GRPNameForViewing = DGSecurityGroups.Rows(Me.DGSecurityGroups.CurrentRow.Index).Cells(0).Value
            .GRPCount = DGSecurityGroups.Rows.Count
            ' The form's timer is enabled before ShowDialog, so it starts ticking once the
            ' dialog's message loop runs.
            .Timer1.Enabled = True
            My.Application.DoEvents()
            .ShowDialog()
        End With
        FRM = Nothing
    End Sub

    Private Sub DataGridView3_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGChartTemplates.SelectionChanged
        ' Mono raises SelectionChanged with no current row when a new window binds the grid.
        If DGChartTemplates.CurrentRow Is Nothing Then Exit Sub
        Dim TemplateName As String = CStr(DGChartTemplates.Rows(Me.DGChartTemplates.CurrentRow.Index).Cells(0).Value)
        ' CStr of an empty cell gives Nothing, and that case is treated as no selection.
        If TemplateName Is Nothing Then Exit Sub
        ' The three built-in templates cannot be removed, so the remove command is disabled while
        ' one of them is selected.
        If TemplateName.StartsWith("ELDELIN - GOLDEN-DEATH CROSS") Or TemplateName.StartsWith("5-10-20") Or TemplateName.StartsWith("ELDELIN - MA-BB-PSAR") Then
            CType(Me.BarManager1.Commands("PopupTemplate.RemoveSelectedTemplatefromThisList"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = False
        Else
            CType(Me.BarManager1.Commands("PopupTemplate.RemoveSelectedTemplatefromThisList"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = True
        End If
    End Sub

    Private Sub DataGridView4_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGSecurityGroups.SelectionChanged

    End Sub
    ''' <summary>
    ''' Captures the main window's image and hands it, with the window's size and location, to the
    ''' modal frmScreenCopy. The cursor is shown again once that dialog closes.
    ''' </summary>
    Public Sub Magnifier()
        Dim x1 As Object = Me.Location.X
        Dim y1 As Object = Me.Location.Y
        Dim SC As New ScreenShot.ScreenCapture
        Dim FRM As New frmScreenCopy

        With FRM
            .Visible = False
            My.Application.DoEvents()
            .pic.Image = SC.CaptureWindow(Me.Handle)
            .scrHeight = Me.Height
            .scrWidth = Me.Width
            .scrLocation = Me.Location
            My.Application.DoEvents()
            .ShowDialog()
            .pic = Nothing
        End With
        FRM = Nothing
        SC = Nothing
        Cursor.Show()
        My.Application.DoEvents()
    End Sub
  
    ''' <summary>
    ''' With include_borders set, the whole form bitmap is returned. Otherwise the client area is
    ''' cut out of it.
    ''' </summary>
    Private Function GetFormImage(ByVal include_borders As Boolean) As Bitmap
        ' Get a bitmap of the form.
        Dim wid As Integer = Me.Width
        Dim hgt As Integer = Me.Height
        Dim full_form_bm As New Bitmap(wid, hgt)
        Me.DrawToBitmap(full_form_bm, New Rectangle(0, 0, wid, hgt))

        If include_borders Then Return full_form_bm

        wid = Me.ClientSize.Width
        hgt = Me.ClientSize.Height
        Dim client_form_bm As New Bitmap(wid, hgt)

        Dim pt As New Point(0, 0)
        pt = Me.PointToScreen(pt)
        ' The offset runs from the form's corner to the client origin on screen. For example, a
        ' form at (100,100) with client origin (108,131) gives dx 8 and dy 31, so the crop starts
        ' there.
        Dim dx As Integer = pt.X - Me.Left
        Dim dy As Integer = pt.Y - Me.Top
        Dim gr As Graphics = Graphics.FromImage(client_form_bm)
        gr.DrawImage(full_form_bm, 0, 0, New Rectangle(dx, dy, wid, hgt), GraphicsUnit.Pixel)
        gr.Dispose()
        ' The full bitmap is disposed only on this path, because on the other path it is the
        ' return value.
        full_form_bm.Dispose()

        Return client_form_bm
    End Function

    ''' <summary>
    ''' The Magnifier command is enabled only while the window is maximized. LoadTheme also disables
    ''' it on every theme change.
    ''' </summary>
    Private Sub MDIParent_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            CType(Me.BarManager1.Commands("Help.Magnifier"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = True
        Else
            CType(Me.BarManager1.Commands("Help.Magnifier"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = False
        End If
    End Sub

  
End Class
