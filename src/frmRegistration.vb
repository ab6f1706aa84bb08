''' <summary>
''' The NEW registration, opened from the trial dialog: the user's details are submitted to the web
''' server. The submission is then recorded here, and the USER ID that is mailed later, once the
''' payment is verified, is confirmed in frmUserID at the next start.
''' </summary>
Public Class frmRegistration

    Private Sub frmRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        Panel1.Location = New Point(pnlUserDetails.Location.X, pnlUserDetails.Location.Y)
        Panel1.Visible = False
        cmbRegisteredTo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Nothing is sent as an empty string; the size is at least 1, as in frmRegVerification.
    ''' </summary>
    Private Sub AddTextParameter(ByVal Cmd As ADODB.Command, ByVal Value As String)
        Dim ParamText As String = If(Value, "")
        Cmd.Parameters.Append(Cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, ParamText.Length), ParamText))
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        If Trim(txtName.Text) = "" Then
            MsgBox(" " & lblName.Text & " should not be blank     ", MsgBoxStyle.Information, "VelriVia®")
            txtName.Focus()
            Exit Sub
        End If
        ' Index 1 registers the copy to the company, so its name is needed.
        If cmbRegisteredTo.SelectedIndex = 1 And Trim(txtCompany.Text) = "" Then
            MsgBox(" " & lblCompany.Text & " should not be blank     ", MsgBoxStyle.Information, "VelriVia®")
            txtCompany.Focus()
            Exit Sub
        End If
        If Not IsValidEmailAddress(Trim(txtEmail.Text)) Then
            MsgBox(" Email ID is Invalid     ", MsgBoxStyle.Information, "VelriVia®")
            txtEmail.Focus()
            Exit Sub
        End If

        If Not CheckForInternetConnection() Then Exit Sub
        If Not OpenWebConnection() Then Exit Sub

        ' The rows are sent without a USER ID and inactive: both are set on the server once the
        ' payment is verified (frmUserID reads them then).
        Dim MUID As String = Guid.NewGuid().ToString("B").ToUpper()
        Dim AUID As String = Guid.NewGuid().ToString("B").ToUpper()
        Dim ReferenceNumber As String = Format(Now, "yyMMddHHmmss")
        On Error GoTo ErrHandler
        WEBCon.BeginTrans()
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = WEBCon
        Cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        Cmd.CommandText = "insert into [USERMASTER] ([UID], [Name], [Company], [RegisteredTo], [Email]) values (?, ?, ?, ?, ?)"
        AddTextParameter(Cmd, MUID)
        AddTextParameter(Cmd, Trim(txtName.Text))
        AddTextParameter(Cmd, Trim(txtCompany.Text))
        AddTextParameter(Cmd, cmbRegisteredTo.Text)
        AddTextParameter(Cmd, Trim(txtEmail.Text))
        Cmd.Execute()
        Cmd = New ADODB.Command
        Cmd.ActiveConnection = WEBCon
        Cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        Cmd.CommandText = "insert into [USERACTIVATIONDETAILS] ([UID], [REFUID], [ProductShortName], [ReferenceNumber], [IsActive], [ComputerSerialNumber], [HardDiskSerialNumber]) values (?, ?, ?, ?, 0, ?, ?)"
        AddTextParameter(Cmd, AUID)
        AddTextParameter(Cmd, MUID)
        AddTextParameter(Cmd, MCVersion)
        AddTextParameter(Cmd, ReferenceNumber)
        AddTextParameter(Cmd, MBSerialNumber())
        AddTextParameter(Cmd, HDDSerialNumber())
        Cmd.Execute()
        WEBCon.CommitTrans()

        ' Stored under the key that mdlRegistration reads them with.
        Dim sd3DES As New Simple3Des("YOUR_ENCRYPTION_KEY")
        Call SetEncryptedEmailIDToRegistry(sd3DES.EncryptData(Trim(txtEmail.Text)))
        Call SetEncryptedREFERENCEIDToRegistry(sd3DES.EncryptData(ReferenceNumber))
        If cmbRegisteredTo.SelectedIndex = 0 Then
            Call SetEncryptedREGISTEREDTOToRegistry(sd3DES.EncryptData(Trim(txtName.Text)))
        Else
            Call SetEncryptedREGISTEREDTOToRegistry(sd3DES.EncryptData(Trim(txtCompany.Text)))
        End If
        Call SetEncryptedCHILDIDToRegistry(sd3DES.EncryptData(AUID))
        Call SetUIDToRegistry(Mid(MUID, 2, Len(MUID) - 2))
        Call SetRegistrationSubmissionCompletedToRegistry("1")
        WEBCon.Close()
        WEBCon = Nothing
        Panel1.Visible = True
        Application.DoEvents()
        Exit Sub
ErrHandler:
        WEBCon.RollbackTrans()
        WEBCon.Close()
        WEBCon = Nothing
        Application.DoEvents()
        MsgBox("               Registration Failed      " & vbCrLf & vbCrLf & " Please check Internet Connection and Try Again     ", MsgBoxStyle.Critical, "VelriVia®")
        Application.DoEvents()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Application.DoEvents()
    End Sub
End Class
