Imports Ionic.Zip

''' <summary>
''' Add Indicator, and the chart templates' popup commands: remove the selected template, export it
''' to a zip file and import one. A template is the files &lt;name&gt;1.tf, 2.tf and 3.tf in the
''' system folder's mct folder.
''' </summary>
Partial Public Class MDIParent

    ''' <summary>Add Indicator (menu and the Indicators drop-down) opens the dialog on the active chart.</summary>
    Private Sub AddIndicatorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddIndicatorToolStripMenuItem1.Click, ToolStripMenuItem22.Click
        If Not TypeOf ActiveMdiChild Is frmShowChart Then Exit Sub
        Using Dialog As New frmFunctionProperties
            Dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The file name of a listed template: the shipped templates are listed with the prefix
    ''' "ELDELIN - " (LoadChartTemplates), their files have none.
    ''' </summary>
    Private Function TemplateFile(ByVal TemplateName As String) As String
        If TemplateName.StartsWith("ELDELIN - ") Then TemplateName = Mid(TemplateName, 11)
        Return GetSystemDir() & "\mct\" & Trim(TemplateName)
    End Function

    ''' <summary>PopupTemplate.RemoveSelectedTemplatefromThisList: deletes the selected template's files.</summary>
    Public Sub RemoveSelectedTemplate()
        If DGChartTemplates.CurrentRow Is Nothing Then Exit Sub
        Dim Template As String = TemplateFile(CStr(DGChartTemplates.CurrentRow.Cells(0).Value))
        For i As Integer = 1 To 3
            If My.Computer.FileSystem.FileExists(Template & i & ".tf") Then My.Computer.FileSystem.DeleteFile(Template & i & ".tf")
        Next
        DGChartTemplates.Rows.Clear()
        LoadChartTemplates()
    End Sub

    ''' <summary>PopupTemplate.ExportTemplate: zips the selected template's files into a file the user names.</summary>
    Public Sub ExportTemplate()
        If DGChartTemplates.CurrentRow Is Nothing Then Exit Sub
        Dim Template As String = TemplateFile(CStr(DGChartTemplates.CurrentRow.Cells(0).Value))
        SaveFileDialog1.Filter = "Chart Template (*.zip)|*.zip"
        SaveFileDialog1.FileName = My.Computer.FileSystem.GetName(Template) & ".zip"
        If SaveFileDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        Using Zip As New ZipFile
            For i As Integer = 1 To 3
                If My.Computer.FileSystem.FileExists(Template & i & ".tf") Then Zip.AddFile(Template & i & ".tf", "")
            Next
            Zip.Save(SaveFileDialog1.FileName)
        End Using
    End Sub

    ''' <summary>PopupTemplate.ImportTemplate: unzips a template's files into mct and lists them.</summary>
    Public Sub ImportTemplate()
        OpenFileDialog1.Filter = "Chart Template (*.zip)|*.zip"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        If Not My.Computer.FileSystem.DirectoryExists(GetSystemDir() & "\mct") Then My.Computer.FileSystem.CreateDirectory(GetSystemDir() & "\mct")
        Using Zip As ZipFile = ZipFile.Read(OpenFileDialog1.FileName)
            Zip.ExtractAll(GetSystemDir() & "\mct", ExtractExistingFileAction.OverwriteSilently)
        End Using
        DGChartTemplates.Rows.Clear()
        LoadChartTemplates()
    End Sub

End Class
