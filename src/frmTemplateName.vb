' Saves the active chart's settings as a named template of up to three files in an "mct" folder
' under the Windows system directory. "1.tf" is a copy of the chart's FileMCI2 file, "2.tf" is a
' copy of its FileMCI5 file, and "3.tf" is one comma-separated line of chart type, periodicity,
' load days and show days. CheckedListBox1 picks which of these parts are filled, and the index
' fields map list positions to parts. Values are read from the active MDI child of MDIParent. A
' new name is appended to MDIParent's DGChartTemplates grid, while an overwritten name is not
' added again.
Imports System.IO

Public Class frmTemplateName
    ''' <summary>
    ''' Positions of the items in CheckedListBox1, so the list's item order must match these
    ''' numbers, for example item 5 is the indicators part.
    ''' </summary>
    Dim nDaysToLoad As Integer = 0
    Dim nDaysToShow As Integer = 1
    Dim nChartType As Integer = 2
    Dim nPeriodicity As Integer = 3
    Dim nColours As Integer = 4
    Dim nIndicators As Integer = 5

    ''' <summary>
    ''' Also called at the end of a successful save to close the form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Checks run in order, so an empty part list is reported before an empty name.
        If CheckedListBox1.CheckedItems.Count = 0 Then
            MsgBox(" Minimum One Chart Parameter needs to be selected      ", MsgBoxStyle.Information, "VelriVia®")
            ' Selecting item 0 points the user at the list, and the LostFocus handler clears that
            ' highlight again.
            CheckedListBox1.SelectedIndex = 0
            CheckedListBox1.Focus()
            Exit Sub
        End If

        If Trim(txtTemplateName.Text) = "" Then
            MsgBox(" Please enter Chart Template Name      ", MsgBoxStyle.Information, "VelriVia®")
            txtTemplateName.Focus()
            Exit Sub
        Else
            Dim box4 As frmShowChart
            Dim PulseFileSizeBlank As Boolean = False
            Dim SysPathN As New System.Text.StringBuilder(MAX_PATH)

            ' Fills the buffer with the system directory, which roots every template path below.
            GetSystemDirectory(SysPathN, MAX_PATH)  'Get the System Path

            If My.Computer.FileSystem.DirectoryExists(SysPathN.ToString & "\mct") = False Then
                My.Computer.FileSystem.CreateDirectory(SysPathN.ToString & "\mct")
            End If

            My.Application.DoEvents()
            ' The settings and source files for the template are read from the window that is
            ' active in MDIParent.
            box4 = My.Forms.MDIParent.ActiveMdiChild

            ' The name counts as taken if any one of its three files exists.
            If My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "1.tf") Or _
               My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "2.tf") Or _
               My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "3.tf") Then
                If MsgBox(" Chart Template Already Exists. Do you want to Overwrite it ?     ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "VelriVia®") = MsgBoxResult.Yes Then
                    ' The flag marks an overwrite, so the grid row is not added a second time.
                    PulseFileSizeBlank = True
                    If My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "1.tf") Then
                        My.Computer.FileSystem.DeleteFile(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "1.tf")
                    End If
                    If My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "2.tf") Then
                        My.Computer.FileSystem.DeleteFile(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "2.tf")
                    End If
                    If My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "3.tf") Then
                        My.Computer.FileSystem.DeleteFile(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "3.tf")
                    End If
                Else
                    txtTemplateName.Focus()
                    Exit Sub
                End If
            End If

            ' A part that is not checked stays an empty string, so its field in "3.tf" is blank
            ' but its commas remain.
            Dim LoadDays As String = ""
            Dim ShowDays As String = ""
            Dim ChartType As String = ""
            Dim Periodicity As String = ""

            If CheckedListBox1.GetItemChecked(nDaysToLoad) = True Then
                LoadDays = box4.LoadDaysForThisChart
            End If

            If CheckedListBox1.GetItemChecked(nDaysToShow) = True Then
                ShowDays = box4.ShowDaysForThisChart
            End If

            If CheckedListBox1.GetItemChecked(nChartType) = True Then
                ChartType = box4.vChartType
            End If

            If CheckedListBox1.GetItemChecked(nPeriodicity) = True Then
                Periodicity = box4.vPeriodicity
            End If
            Dim tw As StreamWriter
            Dim tw2 As StreamWriter

            If CheckedListBox1.GetItemChecked(nIndicators) = True Then

                ' CopyFile fails when the target already exists, so any old "1.tf" is removed
                ' first.
                If My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "1.tf") Then
                    My.Computer.FileSystem.DeleteFile(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "1.tf")
                End If

                If My.Computer.FileSystem.FileExists(box4.FileMCI2) Then
                    My.Computer.FileSystem.CopyFile(box4.FileMCI2, SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "1.tf")

                Else 'This bloack of code blank MCI file when no active indicator in the chart
                    'If there is no active indicator in the chart then we need to blank the MCI file that can be later overwritten by same Stock-Chart with active indicator.

                    tw = My.Computer.FileSystem.OpenTextFileWriter(box4.FileMCI2, True) 'this command creates file if file does not exists
                    tw.WriteLine("")
                    tw.Close()
                    'use the file name you just created
                    'and copy as a template   
                    My.Computer.FileSystem.CopyFile(box4.FileMCI2, SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "1.tf")
                End If

            End If

            If CheckedListBox1.GetItemChecked(nColours) = True Then

                If My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "2.tf") Then
                    My.Computer.FileSystem.DeleteFile(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "2.tf")
                End If

                ' With no FileMCI5 file, no "2.tf" is written and the template has no colours
                ' part.
                If My.Computer.FileSystem.FileExists(box4.FileMCI5) Then
                    My.Computer.FileSystem.CopyFile(box4.FileMCI5, SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "2.tf")
                End If

            End If

            If My.Computer.FileSystem.FileExists(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "3.tf") Then
                My.Computer.FileSystem.DeleteFile(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "3.tf")
            End If
            My.Application.DoEvents()

            ' "3.tf" is written on every save, whatever is checked. With chart type "C",
            ' periodicity "D", 200 load days and 100 show days the line is "C,D,200,100". With
            ' only indicators checked it is ",,,".
            tw2 = My.Computer.FileSystem.OpenTextFileWriter(SysPathN.ToString & "\mct\" & Trim(txtTemplateName.Text) & "3.tf", False)
            tw2.WriteLine(ChartType & "," & Periodicity & "," & LoadDays & "," & ShowDays)
            My.Application.DoEvents()

            tw2.Close()

            If PulseFileSizeBlank = False Then

                ' The row count before Add is the index of the new row, so with 3 rows the name
                ' goes into row 3.
                Dim nCount As Integer = My.Forms.MDIParent.DGChartTemplates.Rows.Count
                My.Forms.MDIParent.DGChartTemplates.Rows.Add()
                My.Forms.MDIParent.DGChartTemplates.Rows(nCount).Cells(0).Value = Trim(txtTemplateName.Text)
            End If

            ' The form is hidden while the confirmation shows, and then it is closed through
            ' cmdCancel_Click.
            Me.Hide()

            MsgBox(" '" & Trim(txtTemplateName.Text) & "' Added to Chart Template List        ", MsgBoxStyle.Information, "VelriVia®")

            cmdCancel_Click(Nothing, Nothing)

        End If
    End Sub

    Private Sub frmTemplateName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Indicators are pre-checked, so by default a template includes the chart's FileMCI2 file.
        Owner = My.Forms.MDIParent
        Me.BackColor = Module1.FormBackColorAsPerTheme
        txtTemplateName.Text = ""
        CheckedListBox1.SetItemChecked(nIndicators, True)
    End Sub

    ''' <summary>
    ''' Leaving the list clears only the selection highlight and keeps the check marks.
    ''' </summary>
    Private Sub CheckedListBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.LostFocus
        If CheckedListBox1.SelectedIndex <> -1 Then
            CheckedListBox1.SetSelected(CheckedListBox1.SelectedIndex, False)
        End If
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
    End Sub
End Class
