' Shows a log of stored messages read from an Access database named winmcm.dat in the Windows
' system directory, and lets the user view them, delete them and check for new ones. The load
' handler fills the grid from the database and sets up the buttons and column widths; it also
' serves as the refresh routine after a successful new-message check. Viewing a message sets
' IsRead in both the grid and the database. Deleting sets IsDeleted, then purges older
' soft-deleted rows and their files. Button visibility and position follow the IsRead value of the
' current row.
Imports System.Text

Public Class frmMessageLog

    Private Sub frmMessageLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme

        ' Start from the layout for a non-empty list; the empty-list layout is applied further
        ' down once the row count is known.
        pnlNothingToDisplay.Visible = False
        DataGridView1.Visible = True
        cmdView.Visible = True
        cmdDelete.Visible = True
        cmdCheckForNew.Location = New Point(200, 223)

        Dim sysPath As New StringBuilder(MAX_PATH)
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim strPath As String
        Dim MFolder As Integer
        ' GetSystemDirectory fills sysPath with the system folder, and the database path is built
        ' from it.
        GetSystemDirectory(sysPath, MAX_PATH)
        cn = New ADODB.Connection
        strPath = sysPath.ToString & "\winmcm.dat"
        ' When the file is absent nothing is queried, and the grid keeps whatever rows it already
        ' had.
        If My.Computer.FileSystem.FileExists(strPath) Then
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseServer
            cn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;" & "DBQ=" & strPath)
            Dim I As Integer
            I = 0
            DataGridView1.Rows.Clear()
            DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
            rs = New ADODB.Recordset
            ' Soft-deleted rows are left out and the newest message comes first, so grid row 0 is
            ' the latest message.
            rs.Open("select * from MESSAGES where [IsDeleted] <> TRUE order by date desc", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                rs.MoveFirst()
            End If
            Dim MsgDate As Date
            While rs.EOF = False
                DataGridView1.Rows.Add()
                MsgDate = CDate(rs.Fields("Date").Value)
                ' Column 1 holds the display date as text, and the viewer copies this text as it
                ' is.
                DataGridView1.Rows(I).Cells(1).Value = Format(MsgDate, "dd-MMM-yyyy")
                ' Appending "" turns a null field into an empty string, so the viewer's
                ' comparisons with "" work on every row.
                DataGridView1.Rows(I).Cells("Subject").Value = rs.Fields("Subject").Value & ""
                DataGridView1.Rows(I).Cells("MSGText").Value = rs.Fields("MSGText").Value & ""
                DataGridView1.Rows(I).Cells("VisitURL").Value = rs.Fields("VisitURL").Value & ""
                DataGridView1.Rows(I).Cells("PictureName").Value = rs.Fields("PictureName").Value & ""
                DataGridView1.Rows(I).Cells("RTFName").Value = rs.Fields("RTFName").Value & ""
                DataGridView1.Rows(I).Cells("IsRead").Value = rs.Fields("IsRead").Value
                DataGridView1.Rows(I).Cells("UID").Value = rs.Fields("UID").Value
                ' Column 0 gets the unseen or seen envelope image, taken from the two hidden
                ' picture boxes.
                If rs.Fields("IsRead").Value = False Then
                    DataGridView1.Rows(I).Cells(0).Value = pctMailUnSeen.BackgroundImage
                Else
                    DataGridView1.Rows(I).Cells(0).Value = pctMailSeen.BackgroundImage
                End If
                I = I + 1
                rs.MoveNext()
            End While
            rs.Close()
            rs = Nothing
            cn.Close()
            cn = Nothing
        End If
        ' From here on a statement that throws is skipped and execution goes on to the next one,
        ' so the layout steps below still run when the grid is empty or has no current row.
        On Error Resume Next
        If DataGridView1.RowCount = 0 Then
            pnlNothingToDisplay.Visible = True
            DataGridView1.Visible = False
            cmdView.Visible = False
            cmdDelete.Visible = False
            ' With View and Delete both hidden, the Check button moves to the left edge.
            cmdCheckForNew.Location = New Point(12, 223)
        Else
            If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("IsRead").Value = True Then
                cmdDelete.Visible = True
                cmdCheckForNew.Location = New Point(200, 223)
            End If
        End If
        MFolder = SystemInformation.VerticalScrollBarWidth
        DataGridView1.Columns(2).Width = 390
        ' More than 8 rows is treated as the point where a vertical scrollbar appears, so its
        ' width is taken off the message column. For example, with a grid width of 600, columns of
        ' 30 and 90, and a 17-pixel scrollbar, the width is 600-120-17-3 = 460, or 477 without the
        ' scrollbar.
        If DataGridView1.RowCount > 8 Then
            DataGridView1.Columns(2).Width = (DataGridView1.Width - (DataGridView1.Columns(0).Width + DataGridView1.Columns(1).Width)) - MFolder - 3
        Else
            DataGridView1.Columns(2).Width = (DataGridView1.Width - (DataGridView1.Columns(0).Width + DataGridView1.Columns(1).Width)) - 3
        End If
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
        ' Ctrl+Home is sent to the focused control to move to the first cell, and the explicit
        ' call below sets the buttons for that row.
        SendKeys.Send("^{HOME}")
        DataGridView1_SelectionChanged(Nothing, Nothing)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Only a Yes answer continues.
        If MsgBox(" Do you really want to Delete this Message ?        ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "VelriVia®") = MsgBoxResult.No Then
            Exit Sub
        Else
            Dim sysPath2 As New StringBuilder(MAX_PATH)
            Dim rs As ADODB.Recordset
            Dim cn As ADODB.Connection
            Dim strPath As String
            Dim llDate As String
            GetSystemDirectory(sysPath2, MAX_PATH)
            cn = New ADODB.Connection
            strPath = sysPath2.ToString & "\winmcm.dat"
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseServer
            cn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;" & "DBQ=" & strPath)
            Try
            Dim cmdUpdate As New ADODB.Command
            cmdUpdate.ActiveConnection = cn
            cmdUpdate.CommandType = ADODB.CommandTypeEnum.adCmdText
            cmdUpdate.CommandText = "update MESSAGES set [IsDeleted] = TRUE where UID = ?"
            ' The UID of the current row is passed as a text parameter of up to 255 characters,
            ' and only that row is flagged as deleted.
            cmdUpdate.Parameters.Append(cmdUpdate.CreateParameter("UID", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("UID").Value & ""))
            cmdUpdate.Execute()
            My.Application.DoEvents()
            ' The cutoff is the result of EncryptedLastVerificationDate, or today's date when that
            ' result is empty.
            llDate = IIf(EncryptedLastVerificationDate() = "", Now.Date, EncryptedLastVerificationDate())
            rs = New ADODB.Recordset
            ' Soft-deleted messages dated on or before the cutoff have their picture and RTF files
            ' removed when those files exist.
            rs.Open("select * from MESSAGES where [IsDeleted] = TRUE and [Date] <= #" & Format(Convert.ToDateTime(llDate), "yyyy-MM-dd") & "# ", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                rs.MoveFirst()
            End If
            While rs.EOF = False
                If rs.Fields("PictureName").Value <> "" Then
                    If My.Computer.FileSystem.FileExists(CStr(rs.Fields("PictureName").Value)) Then
                        My.Computer.FileSystem.DeleteFile(CStr(rs.Fields("PictureName").Value))
                    End If
                    My.Application.DoEvents()
                End If
                If rs.Fields("RTFName").Value <> "" Then
                    If My.Computer.FileSystem.FileExists(CStr(rs.Fields("RTFName").Value)) Then
                        My.Computer.FileSystem.DeleteFile(CStr(rs.Fields("RTFName").Value))
                    End If
                    My.Application.DoEvents()
                End If
                rs.MoveNext()
            End While
            rs.Close()
            rs = Nothing
            ' Rows are removed only when dated strictly before the cutoff, so a deleted row dated
            ' on the cutoff day loses its files here but stays in the table.
            cn.Execute("delete from MESSAGES where [IsDeleted] = TRUE and [Date] < #" & Format(Convert.ToDateTime(llDate), "yyyy-MM-dd") & "# ")
            Finally
            ' The connection is closed even if the update or the purge throws.
            cn.Close()
            cn = Nothing
            End Try

            ' The grid row is removed without reloading, so the grid matches the database, where
            ' the message is now hidden by IsDeleted.
            DataGridView1.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
            If DataGridView1.RowCount = 0 Then
                pnlNothingToDisplay.Visible = True
                DataGridView1.Visible = False
                cmdView.Visible = False
                cmdDelete.Visible = False
                cmdCheckForNew.Location = New Point(12, 223)
            End If

            Dim MFolder As Integer
            MFolder = SystemInformation.VerticalScrollBarWidth
            ' The column width is worked out again after the removal because the row count may
            ' have dropped to 8 or fewer, which removes the scrollbar allowance.
            DataGridView1.Columns(2).Width = 390
            If DataGridView1.RowCount > 8 Then
                DataGridView1.Columns(2).Width = (DataGridView1.Width - (DataGridView1.Columns(0).Width + DataGridView1.Columns(1).Width)) - MFolder - 3
            Else
                DataGridView1.Columns(2).Width = (DataGridView1.Width - (DataGridView1.Columns(0).Width + DataGridView1.Columns(1).Width)) - 3
            End If

            My.Application.DoEvents()
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        cmdView_Click(Nothing, Nothing)
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' Clearing the rows can fire this event with no current row, so it returns early in that
        ' case.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' Only read messages can be deleted. While Delete is hidden, the Check button takes the
        ' middle position at 106, and at 200 it sits beside Delete.
        If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("IsRead").Value = False Then
            cmdDelete.Visible = False
            cmdCheckForNew.Location = New Point(106, 223)
        Else
            cmdDelete.Visible = True
            cmdCheckForNew.Location = New Point(200, 223)
        End If
        My.Application.DoEvents()
    End Sub

    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Dim frmMessage As New frmMessage()
        frmMessage.pctMessage.Visible = False
        frmMessage.txtMessage.Visible = False
        frmMessage.rtbMessage.Visible = False
        ' The viewer gets the grid's formatted date text and subject. Each of the three content
        ' controls starts hidden and is shown only when its field is not empty.
        frmMessage.lblDate.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value
        frmMessage.lblSubject.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Subject").Value
        Dim FileExists As Boolean = True
        If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("MSGText").Value <> "" Then
            frmMessage.txtMessage.Visible = True
            frmMessage.txtMessage.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("MSGText").Value
        End If
        ' A picture or RTF name that points to a missing file still shows its control but clears
        ' FileExists, so the dialog is not shown.
        If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("PictureName").Value <> "" Then
            frmMessage.pctMessage.Visible = True
            If My.Computer.FileSystem.FileExists(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("PictureName").Value) Then
                frmMessage.pctMessage.Load(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("PictureName").Value)
            Else
                FileExists = False
            End If
        End If
        If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("RTFName").Value <> "" Then
            frmMessage.rtbMessage.Visible = True
            If My.Computer.FileSystem.FileExists(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("RTFName").Value) Then
                frmMessage.rtbMessage.LoadFile(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("RTFName").Value)
            Else
                FileExists = False
            End If
        End If
        My.Application.DoEvents()
        ' The dialog is modal, so the code below runs only after it is closed.
        If FileExists = True Then
            frmMessage.ShowDialog()
        Else
            MsgBox(" Message File is Missing     ", MsgBoxStyle.Critical, "VelriVia®")
        End If
        frmMessage.Dispose()
        ' The message is marked read in the grid and in the database whether or not the dialog was
        ' shown.
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value = pctMailSeen.BackgroundImage
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("IsRead").Value = True
        cmdDelete.Visible = True
        Dim sysPath As New StringBuilder(MAX_PATH)
        GetSystemDirectory(sysPath, MAX_PATH)
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        Dim strPath As String
        strPath = sysPath.ToString & "\winmcm.dat"
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseServer
        cn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;" & "DBQ=" & strPath)
        Dim cmdUpdate As New ADODB.Command
        cmdUpdate.ActiveConnection = cn
        cmdUpdate.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmdUpdate.CommandText = "update MESSAGES set [IsRead] = TRUE where UID = ?"
        ' The UID is read from the current row after the dialog closes, which is the same row that
        ' was opened.
        cmdUpdate.Parameters.Append(cmdUpdate.CreateParameter("UID", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("UID").Value & ""))
        cmdUpdate.Execute()
        My.Application.DoEvents()
        cn.Close()
        cn = Nothing
        ' Called again so the Delete button and Check position match the row that is now read.
        DataGridView1_SelectionChanged(Nothing, Nothing)
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    Private Sub cmdCheckForNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckForNew.Click
        ' A False result from CheckForNewMessage ends the handler silently. The NewMessageArrived
        ' flag is read only after that check has run.
        If CheckForNewMessage() = False Then Exit Sub
        If NewMessageArrived = True Then
            MsgBox(" You have NEW Message(s), from ELDELIN Solutions     ", MsgBoxStyle.Information, "VelriVia®")
            ' Calling the load handler again clears and refills the grid and resets the layout.
            frmMessageLog_Load(Nothing, Nothing)
        Else
            MsgBox(" No NEW Messages, from ELDELIN Solutions     ", MsgBoxStyle.Information, "VelriVia®")
        End If
    End Sub
End Class
