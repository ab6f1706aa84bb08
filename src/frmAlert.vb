' Keeps a list of price alerts in a grid and stores it in the system directory as one
' comma-separated line per alert, with each field passed through RemoveCommaAndLF and then
' dtenc.EncryptData. Adding an alert runs a chain of modal dialogs: frmAddSecurity chooses folder
' or group, a selection form fills the shared SelectedSecurity* values, and frmAlertDetails
' collects the condition. Every add or remove rewrites the whole file through SaveAlerts. Load
' reads the file back in the same eight-field order and reverses the transforms. The check button
' passes the selected row to ScanSecurityForAlert.
Imports System.IO
Imports System.Text
Public Class frmAlert
#Region "Button Control - cmdCancel"
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
#End Region
#Region "Button Add - cmdAdd"
    ''' <summary>
    ''' If no security groups exist, the folder-or-group dialog is skipped and the folder path is
    ''' taken directly. SelectSecuritiesForAlert is True only while a selection form is open. The
    ''' selection form is expected to fill SelectedSecurityName, Symbol and FileName.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        With frmAddSecurity
            .FolderOrGroup = ""
            If My.Forms.MDIParent.DGSecurityGroups.Rows.Count = 0 Then
                .FolderOrGroup = "Folder"
            Else
                .ShowDialog()
            End If
            If .FolderOrGroup = "Folder" Then
                SelectSecuritiesForAlert = True
                frmSelectSecurity.ShowDialog()
                SelectSecuritiesForAlert = False
            End If
            If .FolderOrGroup = "Group" Then
                SelectSecuritiesForAlert = True
                frmSelectSecurityFromGroup.ShowDialog()
                SelectSecuritiesForAlert = False
            End If
            .Close()
        End With
        ' An empty name means nothing was picked, so the method returns here without opening the
        ' details form or saving.
        If SelectedSecurityName = "" Then Exit Sub
        With frmAlertDetails
            .txtName.Text = SelectedSecurityName
            .txtSymbol.Text = SelectedSecuritySymbol
            .txtFileName.Text = SelectedSecurityFileName
            ' The shared selection values are cleared once they have been copied into the details
            ' form, so a later add cannot pick up this security by mistake.
            SelectedSecurityName = ""
            SelectedSecuritySymbol = ""
            SelectedSecurityFileName = ""
            .ShowDialog()
            If .SaveCancel = "Save" Then
                ' A save with an empty value adds no row and returns before SaveAlerts, so the
                ' file stays as it was.
                If .txtValue.Text = "" Then
                    .Close()
                    Exit Sub
                End If
                Me.DataGridView1.Rows.Add()
                Dim i As Integer
                i = Me.DataGridView1.Rows.Count - 1
                Me.DataGridView1.Rows(i).Cells("Name").Value = .txtName.Text
                Me.DataGridView1.Rows(i).Cells("Symbol").Value = .txtSymbol.Text
                Me.DataGridView1.Rows(i).Cells("FileName").Value = .txtFileName.Text
                ' Condition is display text made from three parts joined by spaces, for example
                ' Close, > and 100 giving "Close > 100". Checking an alert uses the separate
                ' SecurityData, LogicalOperator and Price cells, so all four cells must be written
                ' together.
                Me.DataGridView1.Rows(i).Cells("Condition").Value = .cmbOHLCV.Text & " " & _
                                                                    .cmbCondition.Text & " " _
                                    & .txtValue.Text
                Me.DataGridView1.Rows(i).Cells("Message").Value = .txtMessage.Text
                Me.DataGridView1.Rows(i).Cells("SecurityData").Value = .cmbOHLCV.Text
                Me.DataGridView1.Rows(i).Cells("LogicalOperator").Value = .cmbCondition.Text
                Me.DataGridView1.Rows(i).Cells("Price").Value = .txtValue.Text


                ' The grid is re-sorted by Name after each add, and SaveAlerts writes rows in grid
                ' order, so the file is kept in name order.
                Me.DataGridView1.Sort _
                (Me.DataGridView1.Columns("Name"), System.ComponentModel.ListSortDirection.Ascending)

                Me.DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
                Me.cmdRemove.Visible = True
                Me.cmdCheckAlert.Visible = True
                Me.DataGridView1.Visible = True
                Me.DataGridView2.Visible = False
                Me.lblNothingToDisplay.Visible = False
                My.Application.DoEvents()
            End If
            .Close()
        End With
        ' This also runs when the details form was cancelled, which rewrites the file with the
        ' same rows.
        SaveAlerts()
    End Sub
#End Region
#Region "Button Remove - cmdRemove"
    ''' <summary>
    ''' Removes the current row. When the grid becomes empty, DataGridView2 and the "nothing to
    ''' display" label take its place, and the remove and check buttons are hidden because they need
    ''' a current row.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Me.DataGridView1.Rows.Remove(Me.DataGridView1.CurrentRow)
        If Me.DataGridView1.Rows.Count <= 0 Then
            Me.cmdRemove.Visible = False
            Me.cmdCheckAlert.Visible = False
            Me.DataGridView1.Visible = False
            Me.DataGridView2.Visible = True
            Me.lblNothingToDisplay.Visible = True
            My.Application.DoEvents()
        End If
        SaveAlerts()
    End Sub
#End Region
#Region "Save Alerts"
    ''' <summary>
    ''' The file is deleted and then recreated, so it always holds exactly the rows now in the grid.
    ''' The key string and the field order must match frmAlert_Load, or saved alerts will not read
    ''' back.
    ''' </summary>
    Private Sub SaveAlerts()
        Dim FilePath As New StringBuilder(MAX_PATH)
        GetSystemDirectory(FilePath, MAX_PATH)
        Dim AlertsFileName As String = FilePath.ToString & "\winaltrs.dat"

        If My.Computer.FileSystem.FileExists(AlertsFileName) Then
            My.Computer.FileSystem.DeleteFile(AlertsFileName)
        End If
        ' The same key string is used in frmAlert_Load; DecryptData there can only read what
        ' EncryptData wrote here if both keys are the same.
        Dim dtenc As New Simple3Des("147852")
        Dim writer As System.IO.StreamWriter
        writer = My.Computer.FileSystem.OpenTextFileWriter(AlertsFileName, False)
        Dim i As Integer
        Dim Name As String
        Dim Symbol As String
        Dim FileName As String
        Dim Condition As String
        Dim Message As String
        Dim SecurityData As String
        Dim LogicalOperator As String
        Dim Price As String
        For i = 0 To DataGridView1.Rows.Count - 1
            Name = CStr(Me.DataGridView1.Rows(i).Cells("Name").Value)
            Symbol = CStr(Me.DataGridView1.Rows(i).Cells("Symbol").Value)
            FileName = CStr(Me.DataGridView1.Rows(i).Cells("FileName").Value)
            Condition = CStr(Me.DataGridView1.Rows(i).Cells("Condition").Value)
            Message = CStr(Me.DataGridView1.Rows(i).Cells("Message").Value)
            SecurityData = CStr(Me.DataGridView1.Rows(i).Cells("SecurityData").Value)
            LogicalOperator = CStr(Me.DataGridView1.Rows(i).Cells("LogicalOperator").Value)
            Price = CStr(Me.DataGridView1.Rows(i).Cells("Price").Value)

            ' RemoveCommaAndLF runs before encryption. The loader splits each line on commas, so a
            ' field holding a comma or line break would shift the later fields or break the line.
            Name = dtenc.EncryptData(RemoveCommaAndLF(Name))
            Symbol = dtenc.EncryptData(RemoveCommaAndLF(Symbol))
            FileName = dtenc.EncryptData(RemoveCommaAndLF(FileName))
            Condition = dtenc.EncryptData(RemoveCommaAndLF(Condition))
            Message = dtenc.EncryptData(RemoveCommaAndLF(Message))
            SecurityData = dtenc.EncryptData(RemoveCommaAndLF(SecurityData))
            LogicalOperator = dtenc.EncryptData(RemoveCommaAndLF(LogicalOperator))
            Price = dtenc.EncryptData(RemoveCommaAndLF(Price))
            ' The order is Name, Symbol, FileName, Condition, Message, SecurityData,
            ' LogicalOperator, Price. The Select Case in frmAlert_Load maps field positions 1 to 8
            ' to this same order.
            writer.WriteLine(Name & "," & Symbol & "," & FileName & "," & _
                            Condition & "," & Message & "," & SecurityData _
                            & "," & LogicalOperator & "," & Price)
        Next i
        writer.Close()
    End Sub
#End Region
#Region "Load Event - frmAlert"
    ''' <summary>
    ''' The rows are cleared first so reopening the form does not duplicate alerts. When the file is
    ''' missing, the grid stays empty and the designer's initial visibility is left as it is.
    ''' </summary>
    Private Sub frmAlert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        My.Application.DoEvents()
        Me.DataGridView1.Rows.Clear()
        Dim FilePath As New StringBuilder(MAX_PATH)
        GetSystemDirectory(FilePath, MAX_PATH)
        Dim AlertsFileName As String = FilePath.ToString & "\winaltrs.dat"

        ' This must match the key string used in SaveAlerts.
        Dim dtenc As New Simple3Des("147852")
        Dim Name As String = ""
        Dim Symbol As String = ""
        Dim FileName As String = ""
        Dim Condition As String = ""
        Dim Message As String = ""
        Dim SecurityData As String = ""
        Dim LogicalOperator As String = ""
        Dim Price As String = ""
        If My.Computer.FileSystem.FileExists(AlertsFileName) Then


            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(AlertsFileName)

                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                Dim currentRow As String()
                'Loop through all fields in the file. 
                'Malformed lines are skipped. 
                While Not MyReader.EndOfData
                    Try
                        currentRow = MyReader.ReadFields()
                        Dim currentField As String

                        ' Fields are mapped by position, and fields past the eighth are ignored.
                        ' The variables are declared outside the loop, so a line with fewer than
                        ' eight fields keeps the previous line's values for the missing positions.
                        Dim FieldIndex As Integer = 1
                        For Each currentField In currentRow
                            Select Case FieldIndex
                                Case 1
                                    Name = ""
                                    Name = currentField
                                Case 2
                                    Symbol = ""
                                    Symbol = currentField
                                Case 3
                                    FileName = ""
                                    FileName = currentField
                                Case 4
                                    Condition = ""
                                    Condition = currentField
                                Case 5
                                    Message = ""
                                    Message = currentField
                                Case 6
                                    SecurityData = ""
                                    SecurityData = currentField
                                Case 7
                                    LogicalOperator = ""
                                    LogicalOperator = currentField
                                Case 8
                                    Price = ""
                                    Price = currentField
                            End Select

                            FieldIndex += 1
                        Next

                        Me.DataGridView1.Rows.Add()
                        Dim intRow As Integer
                        intRow = Me.DataGridView1.Rows.Count - 1

                        ' Decoding runs in the reverse order of SaveAlerts: DecryptData first,
                        ' then AddCommaAndLF.
                        Me.DataGridView1.Rows(intRow).Cells("Name").Value = AddCommaAndLF(dtenc.DecryptData(Name))
                        Me.DataGridView1.Rows(intRow).Cells("Symbol").Value = AddCommaAndLF(dtenc.DecryptData(Symbol))
                        Me.DataGridView1.Rows(intRow).Cells("FileName").Value = AddCommaAndLF(dtenc.DecryptData(FileName))

                        Me.DataGridView1.Rows(intRow).Cells("Condition").Value = AddCommaAndLF(dtenc.DecryptData(Condition))
                        Me.DataGridView1.Rows(intRow).Cells("Message").Value = AddCommaAndLF(dtenc.DecryptData(Message))
                        Me.DataGridView1.Rows(intRow).Cells("SecurityData").Value = AddCommaAndLF(dtenc.DecryptData(SecurityData))
                        Me.DataGridView1.Rows(intRow).Cells("LogicalOperator").Value = AddCommaAndLF(dtenc.DecryptData(LogicalOperator))
                        Me.DataGridView1.Rows(intRow).Cells("Price").Value = AddCommaAndLF(dtenc.DecryptData(Price))

                        ' The sort and the visibility switches run once per loaded line. After the
                        ' last line the grid is in name order, the same as after an add.
                        Me.DataGridView1.Sort _
                        (Me.DataGridView1.Columns("Name"), System.ComponentModel.ListSortDirection.Ascending)

                        Me.DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
                        Me.cmdRemove.Visible = True
                        Me.cmdCheckAlert.Visible = True
                        Me.DataGridView1.Visible = True
                        Me.DataGridView2.Visible = False
                        Me.lblNothingToDisplay.Visible = False
                        My.Application.DoEvents()

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    End Try
                End While

            End Using
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Sizes the Filler column so the visible columns fill the grid width. Example: other visible
    ''' columns total 400, grid width is 500 and Filler's minimum is 50. Then 400+3+50=453 is at
    ''' most 500, so Filler becomes 500-400-3=97. If the total were 460, Filler would be hidden
    ''' instead.
    ''' </summary>
    Private Sub frmAlert_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim SystemVerticalScrollBarWidth As Integer
        SystemVerticalScrollBarWidth = SystemInformation.VerticalScrollBarWidth

        With Me.DataGridView1
            Dim i As Integer ' index of GridView
            Dim TotalColumnsWidth As Double ' total columns width

            TotalColumnsWidth = 0.0

            For i = 0 To ((.ColumnCount) - 1)
                If (Not (.Columns(i).Visible)) Then GoTo xNext1
                If .Columns(i).Name = "Filler" Then GoTo xNext1
                TotalColumnsWidth = TotalColumnsWidth + .Columns(i).Width
xNext1:
            Next i

            If TotalColumnsWidth + 3 + .Columns("Filler").MinimumWidth <= .Width Then
                .Columns("Filler").Width = .Width - TotalColumnsWidth - 3
                .Columns("Filler").Visible = True
            Else
                .Columns("Filler").Visible = False
            End If
            ' When the rows plus header and 2 pixels are at least the grid height, a vertical
            ' scrollbar is assumed and Filler is narrowed by its width, but never below its
            ' minimum. Example: 10 rows of height 22 need 10*22+22+2=244; with a 17-pixel bar, a
            ' Filler of 97 becomes max(50, 80)=80.
            If .Rows.Count > 0 Then
                If .Height <= ((.Rows.Count * .Rows(0).Height) + .Rows(0).Height + 2) Then
                    .Columns("Filler").Width = Math.Max(.Columns("Filler").MinimumWidth, .Columns("Filler").Width - SystemVerticalScrollBarWidth)
                End If
            End If
        End With
        Me.DataGridView2.Columns(0).Width = Me.lblNothingToDisplay.Width
    End Sub


    ''' <summary>
    ''' Reads the alert from the current row and hands it to ScanSecurityForAlert. The Condition
    ''' cell is not used; the scan gets the separate SecurityData, LogicalOperator and Price cells.
    ''' </summary>
    Private Sub cmdCheckAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckAlert.Click
        Dim Name As String
        Dim Symbol As String
        Dim FileName As String
        Dim Message As String
        Dim SecurityData As String
        Dim LogicalOperator As String
        Dim Price As Double

        Name = CStr(Me.DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index).Cells("Name").Value)
        Symbol = CStr(Me.DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index).Cells("Symbol").Value)
        FileName = CStr(Me.DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index).Cells("FileName").Value)
        Message = CStr(Me.DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index).Cells("Message").Value)
        SecurityData = CStr(Me.DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index).Cells("SecurityData").Value)
        LogicalOperator = CStr(Me.DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index).Cells("LogicalOperator").Value)
        ' CDbl throws an InvalidCastException if the Price text is not numeric.
        Price = CDbl(Me.DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index).Cells("Price").Value)

        ' CalledFromAlertWindoe is True only while ScanSecurityForAlert runs from this button, and
        ' it is reset right after the call.
        CalledFromAlertWindoe = True

        ScanSecurityForAlert(Name, Symbol, FileName, SecurityData, LogicalOperator, Price, Message)

        CalledFromAlertWindoe = False

    End Sub
End Class
