Imports System.IO.Path
Imports Ionic.Zip
Imports System.Threading.Thread

Public Class frmDownloadDatabase
    ''' <summary>
    ''' Declared WithEvents so that DNLDProgress can handle its DownloadProgress event.
    ''' </summary>
    Private WithEvents DNLD As New cDownload("", "C:\", "", 80, "", "", True)
    Dim DNLDPercent As Integer = 0

    ''' <summary>
    ''' The thread is created once with the form and started in the Shown handler.
    ''' </summary>
    Dim TPDBD As New System.Threading.Thread(AddressOf ThreadProcDatabaseDownload)
    ''' <summary>
    ''' Set by the worker when the download returns, or by FormClosing; Timer1 polls it to close the
    ''' form.
    ''' </summary>
    Dim ThreadCompleted As Boolean = False

    Private Sub frmDownloadDatabase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Label1.Text = "Stopping Downloading VelriVia® Updates..."
        My.Application.DoEvents()

        'Stop Thread
        If TPDBD.IsAlive Then TPDBD.Abort(TPDBD.IsAlive)
        ' Waits until the aborted worker has really stopped.
        Do Until TPDBD.IsAlive = False
            'Wait
        Loop
        My.Application.DoEvents()

        ThreadCompleted = True
    End Sub
    Private Sub DNLDProgress(ByVal lngMin As Long, ByVal lngMax As Long, ByVal lngValue As Long, ByVal lngBytesLeft As Long, _
        ByVal dblBytesPerSecond As Double, ByVal dblSecondsLeft As Double) Handles DNLD.DownloadProgress
        ' Percent is computed in units of 10,000 bytes, each rounded by CInt. For example, lngMax
        ' 1,000,000 and lngBytesLeft 250,000 give (100 - 25) * 100 / 100 = 75.
        DNLDPercent = CInt(((CInt(lngMax / 10000) - CInt(lngBytesLeft / 10000)) * 100) / CInt(lngMax / 10000))
    End Sub


    Private Sub frmDownloadDatabase_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        VelriViaProgDownloadComplete = False
        My.Application.DoEvents()

        My.Application.DoEvents()
        TPDBD.Start()
        My.Application.DoEvents()
        ' If the worker has already finished by this point, the form closes at once.
        If TPDBD.IsAlive = False Then Me.Close()
        My.Application.DoEvents()
    End Sub
    Private Sub ThreadProcDatabaseDownload()
        DNLD.OverwriteIfFilesExist = True
        VelriViaProgDownloadComplete = False
        My.Application.DoEvents()
        ' The installer path goes to the shared VelriViaProg.
        VelriViaProg = My.Computer.FileSystem.SpecialDirectories.Desktop & "\VelriVia_Pro_setup.exe"
        ' A True result from DownloadFile is the only thing that sets VelriViaProgDownloadComplete
        ' to True.
        If DNLD.DownloadFile(VelriViaProg, "https://www.downloads.example/download/VelriVia_Pro_setup.exe", _
        True, 100000, 0, "", "") = True Then
            My.Application.DoEvents()
            VelriViaProgDownloadComplete = True
        End If

        ' Set whether or not the download succeeded, so the form closes either way.
        ThreadCompleted = True
    End Sub

    Private Sub frmDownloadDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set Owner
        Me.Owner = My.Forms.MDIParent
        My.Application.DoEvents()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer copies the latest percent onto the label on each tick.
        Label1.Text = "Downloading VelriVia® Updates... ( " & DNLDPercent & "% Completed )"
        If ThreadCompleted Then Me.Close()
    End Sub
    'Form Events
    Private Sub frmDownloadDatabase_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        'Repaint Picture Box
        pctMove.Refresh()
        My.Application.DoEvents()
    End Sub
End Class
