''' <summary>
''' Re-registers a user on the current machine. It checks an entered user ID and email against the
''' remote user tables. On confirmation it writes the values of MBSerialNumber and HDDSerialNumber
''' into the matching activation row inside a transaction, then stores encrypted registration values
''' in the registry before committing. Load positions Panel1 and resets ShowRegistrationForm, and
''' Activated clears the inputs once per load through FSTTM. WEBCon is closed and released on both
''' the normal path and the error path.
''' </summary>
Public Class frmRe_Registration
    ''' <summary>
    ''' Set in Load and cleared by the first Activated after it, so inputs and Panel1 are reset once
    ''' rather than on every re-activation.
    ''' </summary>
    Private FSTTM As Boolean = True

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        If Trim(txtUSERID.Text) = "" Then
            MsgBox(" " & lblUSERID.Text & " should not be blank     ", MsgBoxStyle.Information, "VelriVia®")
            txtUSERID.Focus()
            Exit Sub
        End If

        If Trim(txtEmail.Text) = "" Then
            MsgBox(" " & lblEmail.Text & " should not be blank     ", MsgBoxStyle.Information, "VelriVia®")
            txtEmail.Focus()
            Exit Sub
        Else
            If Not IsValidEmailAddress(Trim(txtEmail.Text)) Then
                MsgBox(" Email ID is Invalid     ", MsgBoxStyle.Information, "VelriVia®")
                txtEmail.Focus()
                Exit Sub
            End If
        End If

        ' Both checks must pass before WEBCon is used; either failure simply leaves the handler.
        If Not CheckForInternetConnection() Then Exit Sub
        If Not OpenWebConnection() Then Exit Sub


        Dim UserRecSet As New ADODB.Recordset
        UserRecSet.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
        ' The entered ID is split: its first six characters match USERID, and its last two
        ' characters, through Val, match SerialNumber, so "ABCDEF07" gives 'ABCDEF' and 7. Only
        ' active rows for MCVersion qualify, and single quotes in text values are doubled.
        ' getdate() supplies the server's date.
        Dim sqlQuery As String = "select a.[UID], m.[UID] as MUID, m.[Name], m.[Company], m.[RegisteredTo], a.[ReferenceNumber], a.[IsActive], getdate() as [ServerDate]" & _
                                 " from [USERMASTER] as m inner join [USERACTIVATIONDETAILS] as a on m.[UID] = a.[REFUID]" & _
                                 " where a.ProductShortName = '" & MCVersion & "' and a.[IsActive] = 1 and m.[USERID] = '" & Replace(Mid(Trim(txtUSERID.Text), 1, 6), "'", "''") & "'" & _
                                 " and a.[SerialNumber] = " & Val(Mid(Trim(txtUSERID.Text), Len(Trim(txtUSERID.Text)) - 1, 2)) & " and m.[Email] = '" & Replace(Trim(txtEmail.Text), "'", "''") & "'"
        UserRecSet.Open(sqlQuery, WEBCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' Any returned row counts as verified, and only the first row is read.
        If Not UserRecSet.EOF Then
            If MsgBox(" Your Original Registration Information is Verified     " & vbCrLf & vbCrLf & " Do you want to Re-Register using this Information ?    ", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "VelriVia®") = MsgBoxResult.Yes Then
                Application.DoEvents()
                ' From here on, errors jump to ErrHandler, which rolls back the server update
                ' begun on the next line.
                On Error GoTo ErrHandler
                WEBCon.BeginTrans()
                sqlQuery = "update [USERACTIVATIONDETAILS] set [ComputerSerialNumber] = '" & MBSerialNumber() & "', [HardDiskSerialNumber] = '" & HDDSerialNumber() & "'" & _
                           " where [UID] = '" & UserRecSet.Fields("UID").Value & "'"
                WEBCon.Execute(sqlQuery)

                ' This single instance encrypts every value written below, so all registry entries
                ' share one key.
                Dim sd3DES As New Simple3Des("147852")
                Call SetEncryptedUSERIDToRegistry(sd3DES.EncryptData(txtUSERID.Text))
                Call SetEncryptedEmailIDToRegistry(sd3DES.EncryptData(txtEmail.Text))
                Call SetEncryptedREFERENCEIDToRegistry(sd3DES.EncryptData(UserRecSet.Fields("ReferenceNumber").Value))
                ' The person's Name is stored only when RegisteredTo is exactly "Personal Name";
                ' any other value stores Company.
                If UserRecSet.Fields("RegisteredTo").Value = "Personal Name" Then
                    Call SetEncryptedREGISTEREDTOToRegistry(sd3DES.EncryptData(UserRecSet.Fields("Name").Value))
                Else
                    Call SetEncryptedREGISTEREDTOToRegistry(sd3DES.EncryptData(UserRecSet.Fields("Company").Value))
                End If
                Call SetRegistrationSubmissionCompletedToRegistry("1")
                Call SetCNTRToRegistry(True)
                Call SetVerificationCNTRToRegistry(True)
                Call SetEncryptedCHILDIDToRegistry(sd3DES.EncryptData(UserRecSet.Fields("UID").Value))
                ' The server's date, not the local clock, is kept, reduced to its date part and
                ' formatted as day, abbreviated month and four-digit year.
                Dim LVD As DateTime = UserRecSet.Fields("ServerDate").Value
                Dim LastVerificationDate As String = Format(LVD.Date, "dd-MMM-yyyy")
                Call SetEncryptedLastVerificationDateToRegistry(sd3DES.EncryptData(LastVerificationDate))
                Dim MUID As String = UserRecSet.Fields("MUID").Value
                ' These two steps drop the first and last characters, so "XabcY" becomes "abc".
                MUID = Mid(MUID, 2, Len(MUID))
                MUID = Mid(MUID, 1, Len(MUID) - 1)
                Call SetUIDToRegistry(MUID)
                ' The commit follows all registry writes, so a failure in any of them still rolls
                ' the server update back.
                WEBCon.CommitTrans()
                ' On success the registration menu entry is hidden and Panel1, placed over
                ' pnlUserDetails in Load, is shown.
                My.Forms.MDIParent.RegistrationToolStripMenuItem.Visible = False
                Panel1.Visible = True
            End If
        Else
            MsgBox(" Your Original Registration Information COULD NOT be Verified     " & vbCrLf & vbCrLf & "        Please check Your USER ID and Your Email ID", MsgBoxStyle.Critical, "VelriVia®")
        End If
        ' Reached after confirmation, after refusal and after failed verification, so the
        ' recordset and WEBCon are released in each of these cases.
        UserRecSet.Close()
        UserRecSet = Nothing
        WEBCon.Close()
        WEBCon = Nothing
        Application.DoEvents()
        Exit Sub
ErrHandler:
        ' On this path only the connection is closed; the recordset is left as it is.
        WEBCon.RollbackTrans()
        WEBCon.Close()
        WEBCon = Nothing
        Application.DoEvents()
        MsgBox("               Re-Registration Failed      " & vbCrLf & vbCrLf & " Please check Internet Connection and Try Again     ", MsgBoxStyle.Critical, "VelriVia®")
        Application.DoEvents()
    End Sub

    Private Sub frmRe_Registration_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FSTTM Then
            Panel1.Visible = False
            txtEmail.Text = ""
            txtUSERID.Text = ""
            FSTTM = False
        End If
        ' frmDemoCheck is hidden on every activation, not only the first.
        frmDemoCheck.Hide()
        txtUSERID.Focus()
    End Sub

    Private Sub frmRe_Registration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        Application.DoEvents()
        FSTTM = True
        frmDemoCheck.Close()
        ' Panel1 takes the position of pnlUserDetails, so when it is shown after success it
        ' occupies the same spot.
        Panel1.Location = New Point(pnlUserDetails.Location.X, pnlUserDetails.Location.Y)
        ShowRegistrationForm = False
        Application.DoEvents()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Application.DoEvents()
    End Sub
End Class
