' Lets the user set how a security's chart opens: how many days to load and show, whether volume
' is shown, the chart template and the colour scheme. On load, the controls are filled from stored
' settings and from the main window's template grid. On save, each value is written back through
' its setter before the form closes. The colour schemes listed are the files in a folder under the
' system directory.
Option Explicit On
Option Infer Off


Imports System.Text
Imports System.Windows.Forms
Public Class frmSecurityOpenOptions

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        My.Application.DoEvents()
    End Sub
    Private Sub frmSecurityOpenOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme

        ' NumericUpDown rejects a Value outside Minimum..Maximum with an exception, so a stored
        ' LoadDays below 200 or ShowDays below 60 fails here.
        Me.nudLoadDays.Minimum = 200
        Me.nudLoadDays.Maximum = 65000
        Me.nudLoadDays.Value = Val(LoadDays)
        Me.nudShowDays.Minimum = 60
        Me.nudShowDays.Maximum = 65000
        Me.nudShowDays.Value = Val(ShowDays)

        Me.cmbChartTemplate.Items.Clear()
        Me.cmbChartTemplate.Items.Add("None")
        Me.cmbChartTemplate.SelectedIndex = 0
        If GetShowVOLUME() = "Yes" Then
            Me.cmbShowVolume.SelectedIndex = 0
        Else
            Me.cmbShowVolume.SelectedIndex = 1
        End If

        Dim i As Integer
        With My.Forms.MDIParent
            For i = 0 To .DGChartTemplates.RowCount - 1
                Me.cmbChartTemplate.Items.Add(.DGChartTemplates.Rows(i).Cells(0).Value)
                If .DGChartTemplates.Rows(i).Cells(0).Value = VelriVia.GetChartTemplate Then
                    ' The offset of one skips "None" at index 0, so the grid row at i=2 becomes
                    ' item 3; with no match, "None" stays selected.
                    Me.cmbChartTemplate.SelectedIndex = i + 1
                End If
            Next
        End With

        cmbColourScheme.Items.Clear()
        LoadColorScheme()
        Dim s As String = GetChartColourScheme()
        ' A blank, "None" or "Default" scheme is replaced and saved at once, even if the user then
        ' cancels.
        If s = "None" Or s = "Default" Or s = "" Then
            s = "SBCM - Cool Gray"
            SetChartColourScheme(s)
        End If
        Me.cmbColourScheme.Text = s

        My.Application.DoEvents()


    End Sub
    Private Sub LoadColorScheme()
        Dim build As New StringBuilder(MAX_PATH)
        GetSystemDirectory(build, MAX_PATH)
        Dim path As String = build.ToString() & "\mccs"
        ' The folder is created if it is missing, so GetFiles finds it; an empty folder leaves the
        ' list empty.
        If Not My.Computer.FileSystem.DirectoryExists(path) Then My.Computer.FileSystem.CreateDirectory(path)
        Dim a As String
        My.Application.DoEvents()
        For Each a In My.Computer.FileSystem.GetFiles(path)
            ' The last three characters of each file name are dropped, so "ab.cs" lists as "ab.".
            cmbColourScheme.Items.Add(My.Computer.FileSystem.GetName(a).Substring(0, Len(My.Computer.FileSystem.GetName(a)) - 3))
        Next
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The shared LoadDays and ShowDays fields are updated along with the stored settings.
        LoadDays = Convert.ToInt32(nudLoadDays.Value)
        SetLoadDays(LoadDays)
        ShowDays = Convert.ToInt32(nudShowDays.Value)
        SetShowDays(ShowDays)

        ShowVOLUME = cmbShowVolume.Text
        SetShowVOLUME(ShowVOLUME)

        SetChartTemplate(cmbChartTemplate.Text)
        SetChartColourScheme(cmbColourScheme.Text)
        Me.Close()
        My.Application.DoEvents()
        MsgBox(" Changes will be implemented, Next Time, when any Security is Opened     ", MsgBoxStyle.Information, "VelriVia®")
        My.Application.DoEvents()
    End Sub

End Class
