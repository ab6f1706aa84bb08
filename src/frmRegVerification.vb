''' <summary>
''' Checks the product registration against a remote database the first time the form is activated,
''' and falls back to offline counters when the web server cannot be reached. The Activated handler
''' opens WEBCon and calls RegistrationConfirmation, which matches the stored IDs and machine
''' serials against the server. On success it resets both registry counters with True; on failure it
''' consults the demo counter and may end the application. When offline, the verification counter is
''' checked, and once it is used up frmDemoCheck is shown modally so the user can verify by hand.
''' </summary>
Public Class frmRegVerification
    ''' <summary>
    ''' Set to False the first time the handler reaches the verification step, so later Activated
    ''' events (such as those after a message box or modal dialog closes) return without verifying
    ''' again.
    ''' </summary>
    Dim FirstTime As Boolean = True
    Private Sub frmRegVerification_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Closes straight away while the demo-check form is showing, and nothing else in this
        ' handler runs.
        If VelriVia.frmDemoCheck.Visible Then Me.Close() : Exit Sub
        Me.Owner = VelriVia.MDIParent
        Application.DoEvents()
        JustChekingInternetConnection = False
        ' This connection test runs on every activation, before the FirstTime check.
        Dim AbleToConnectWebServer = OpenWebConnection()
        If Not AbleToConnectWebServer Then
            JustChekingInternetConnection = False
            Application.DoEvents()
            ' State is checked first because closing an ADO connection that is already closed
            ' raises an error.
            If Not WEBCon Is Nothing Then
                If WEBCon.State <> ADODB.ObjectStateEnum.adStateClosed Then WEBCon.Close()
            End If
            WEBCon = Nothing
            lblMsg.Text = "Unable to Connect to Web Server"
            lblMsg.ForeColor = Color.Black
            ' DoEvents lets the label repaint before the pause.
            Application.DoEvents()
            Sleep(2000)
            Application.DoEvents()
            ' Offline grace rule: only when a stored user ID exists and the verification counter
            ' is positive is the counter updated with False and read again. If it is then zero or
            ' less, control jumps to CheckDemoCNT; otherwise the form just closes. With no stored
            ' user ID the form closes without any demo check.
            If EncryptedUSERID() <> "" Then
                If VerificationCOUNT() > 0 Then
                    SetVerificationCNTRToRegistry(False)
                    If VerificationCOUNT() <= 0 Then GoTo CheckDemoCNT
                    Me.Close()
                    Exit Sub
                Else
                    If VerificationCOUNT() <= 0 Then GoTo CheckDemoCNT
                End If
            End If
            Me.Close()
            Exit Sub
        End If

        ' When this flag is set the handler stops here and leaves the form open.
        If ShowMessageForInternetConnectionChecking = True Then Exit Sub
        If FirstTime = True Then
            FirstTime = False
            Application.DoEvents()
            ' RegistrationConfirmation opens the connection again through OpenWebConnection and
            ' closes WEBCon itself when it finishes.
            If OpenWebConnection() Then
                Application.DoEvents()
                lblMsg.Text = "Verifying Your Registration"
                lblMsg.ForeColor = Color.Black
                Application.DoEvents()
                Sleep(750)
                Application.DoEvents()
                Dim regconf As Boolean
                regconf = RegistrationConfirmation()
                If regconf Then
                    lblMsg.Text = "Registration Verification OK"
                    lblMsg.ForeColor = Color.Green
                    Application.DoEvents()
                    ' Both registry counters are reset with True only after a confirmed
                    ' registration.
                    SetCNTRToRegistry(True)
                    SetVerificationCNTRToRegistry(True)
                Else
                    ' The form is hidden first, so only the message boxes remain on screen while
                    ' the demo counter is checked.
                    Me.Hide()
                    Application.DoEvents()
                    lblMsg.Text = "Registration Verification Failed"
                    lblMsg.ForeColor = Color.Red
                    DemoCheck()
                    ' End terminates the whole application at once when no demo uses are left.
                    If DEMOCOUNT() <= 0 Then
                        MsgBox(" Registration Verification Failed        ", MsgBoxStyle.Critical, "VelriVia®")
                        End
                    End If
                    ' IIf picks the word: a DEMOCOUNT of 1 reads "1 more time", and 3 reads "3
                    ' more times".
                    MsgBox(" Registration Verification Failed        " + vbCrLf + vbCrLf + " You may now use VelriVia® for " + CStr(DEMOCOUNT()) + " more " & IIf(DEMOCOUNT() = 1, "time", "times") & ".", MsgBoxStyle.Critical, "VelriVia®")
                    Application.DoEvents()
                End If
                WEBCon = Nothing
                Application.DoEvents()
                Sleep(750)
                Application.DoEvents()
                Me.Close()
                Exit Sub
            Else
                Application.DoEvents()
                lblMsg.Text = "Unable to Connect to Web Server"
                lblMsg.ForeColor = Color.Black
                Application.DoEvents()
                Sleep(2000)
                Application.DoEvents()
                ' Same offline rule as above, except that a missing user ID or a counter already
                ' at zero falls through to CheckDemoCNT instead of closing.
                If EncryptedUSERID() <> "" Then
                    If VerificationCOUNT() > 0 Then
                        SetVerificationCNTRToRegistry(False)
                        If VerificationCOUNT() > 0 Then
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Else
            ' Later activations end here, because FirstTime is already False.
            Exit Sub
        End If
' Reached by GoTo from the first offline branch or by falling through from the second; DemoCheck
' runs before DEMOCOUNT is read.
CheckDemoCNT:
        DemoCheck()
        If DEMOCOUNT() <= 0 Then
            ' With no demo uses left, lblInfo6 gets its message and is shown, and Button1 stays
            ' visible; a failed verification afterwards ends the application if DEMOCOUNT is still
            ' zero or less.
            With frmDemoCheck
                .lblWarning.Text = "The Registration Needs to be Verified"
                ' Worked example: with DemoNoOfTimes 5 and DEMOCOUNT 0, the text shows 5 + (5 - 0)
                ' = 10 times.
                .lblReason.Text = "Normally, this is done Automatically, if the Internet Connection is available. However, for last " + CStr(DemoNoOfTimes + (DemoNoOfTimes - DEMOCOUNT())) + " times the Web Server could not be Accessed. Therefore, the Registration could not be Verified. So, you need to do this Manually, by turning the Internet Connection ON"
                .lblInfo6.Text = "You need to Verify the Registration now to continue using"
                .lblInfo6.Visible = True
                .lblInfo7.Visible = False
                .lblReason.Visible = True
                .btnVerify.Text = "Click Here, to Verify the Registration"
                ' lblInfo6 moves to Panel2's position, and the other three labels line up with
                ' Panel2's top edge.
                .lblInfo6.Location = New Point(.Panel2.Location.X, .Panel2.Location.Y)
                .lblInfo4.Location = New Point(.lblInfo4.Location.X, .Panel2.Location.Y)
                .lblInfo5.Location = New Point(.lblInfo5.Location.X, .Panel2.Location.Y)
                .lblNoOfTimes.Location = New Point(.lblNoOfTimes.Location.X, .Panel2.Location.Y)
                .ShowDialog()
                ' ShowRegistrationForm is read only after the modal dialog returns, and the
                ' registration is checked again only when it is True.
                If ShowRegistrationForm = True Then
                    Dim regconf As Boolean
                    regconf = RegistrationConfirmation()
                    If regconf Then
                        lblMsg.Text = "Registration Verification OK"
                        lblMsg.ForeColor = Color.Blue
                        MsgBox(" Registration Verification OK        ", MsgBoxStyle.Information, "VelriVia®")
                        SetCNTRToRegistry(True)
                        SetVerificationCNTRToRegistry(True)
                    Else
                        lblMsg.Text = "Registration Verification Failed"
                        lblMsg.ForeColor = Color.Red
                        MsgBox(" Registration Verification Failed        ", MsgBoxStyle.Critical, "VelriVia®")
                        If DEMOCOUNT() <= 0 Then
                            End
                        End If
                    End If
                End If
            End With
        Else
            ' With demo uses remaining, Button1 is hidden and btnVerify takes its place; a failed
            ' verification ends the application only if DEMOCOUNT has dropped to zero or less by
            ' then.
            With frmDemoCheck
                .lblWarning.Text = "The Registration Needs to be Verified"
                .lblReason.Text = "Normally, this is done Automatically, if the Internet Connection is available. However, for last " + CStr(DemoNoOfTimes + (DemoNoOfTimes - DEMOCOUNT())) + " times the Web Server could not be Accessed. Therefore, the Registration could not be Verified. So, you need to do this Manually, by turning the Internet Connection ON"
                .lblInfo7.Visible = False
                .lblReason.Visible = True
                .btnVerify.Text = "Click Here, to Verify the Registration"
                .lblInfo6.Location = New Point(.Panel2.Location.X, .Panel2.Location.Y)
                .lblInfo4.Location = New Point(.lblInfo4.Location.X, .Panel2.Location.Y)
                .lblInfo5.Location = New Point(.lblInfo5.Location.X, .Panel2.Location.Y)
                .lblNoOfTimes.Location = New Point(.lblNoOfTimes.Location.X, .Panel2.Location.Y)
                .Button1.Visible = False
                .btnVerify.Location = New Point(.Button1.Location.X, .Button1.Location.Y)
                .ShowDialog()

                If ShowRegistrationForm = True Then
                    Dim regconf As Boolean
                    regconf = RegistrationConfirmation()
                    If regconf Then
                        lblMsg.Text = "Registration Verification OK"
                        lblMsg.ForeColor = Color.Blue
                        MsgBox(" Registration Verification OK        ", MsgBoxStyle.Information, "VelriVia®")
                        SetCNTRToRegistry(True)
                        SetVerificationCNTRToRegistry(True)
                    Else
                        lblMsg.Text = "Registration Verification Failed"
                        lblMsg.ForeColor = Color.Red
                        MsgBox("Registration Verification Failed        ", MsgBoxStyle.Critical, "VelriVia®")
                        If DEMOCOUNT() <= 0 Then
                            End
                        End If
                    End If
                End If
            End With
        End If
        ' Every path that reaches CheckDemoCNT and is not ended pauses briefly and then closes the
        ' form.
        Application.DoEvents()
        Sleep(750)
        Application.DoEvents()
        Me.Close()
        Exit Sub
    End Sub

    Private Sub frmRegVerification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = VelriVia.MDIParent
        ' The opening text is set at load, so it is on screen before the first Activated event
        ' starts connecting.
        lblMsg.Text = "Connecting to Web Server" + ControlChars.NewLine + ControlChars.NewLine + "for Verification of Registration"
    End Sub

    ''' <summary>
    ''' Appends one unnamed Unicode text input parameter. ADO binds such parameters to the ?
    ''' placeholders by position, so callers must append them in placeholder order.
    ''' </summary>
    Private Sub AddTextParameter(ByVal Cmd As ADODB.Command, ByVal Value As String)
        ' Nothing becomes an empty string, and the size is at least 1: "AB" gives size 2, and ""
        ' gives size 1.
        Dim ParamText As String = If(Value, "")
        Cmd.Parameters.Append(Cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, ParamText.Length), ParamText))
    End Sub

    ''' <summary>
    ''' Returns True only when a matching activation row has IsActive equal to "1". If the
    ''' connection cannot be opened, the function exits early with the Boolean default, False,
    ''' without touching the label or WEBCon.
    ''' </summary>
    Function RegistrationConfirmation() As Boolean
        Dim ConnectionStatus As Boolean
        JustChekingInternetConnection = False
        ConnectionStatus = OpenWebConnection()

        If Not ConnectionStatus Then Exit Function
        Dim RecSet As New ADODB.Recordset
        Dim SQL As String
        SQL = "SELECT a.[IsActive], m.[USERID], a.[ProductShortName], a.[SerialNumber], GETDATE() AS ServerDate FROM [USERACTIVATIONDETAILS] AS a INNER JOIN [USERMASTER] AS m ON a.[REFUID] = m.[UID]" + _
                " WHERE a.UID = ? AND a.ProductShortName = ? AND a.ComputerSerialNumber = ? AND a.HardDiskSerialNumber = ?"
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = WEBCon
        Cmd.CommandText = SQL
        Cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' The order must match the WHERE clause: UID, product name, computer serial, hard disk
        ' serial. Both serials are trimmed before binding.
        AddTextParameter(Cmd, EncryptedCHILDID())
        AddTextParameter(Cmd, MCVersion)
        AddTextParameter(Cmd, Trim(MBSerialNumber()))
        AddTextParameter(Cmd, Trim(HDDSerialNumber()))
        ' Forward-only cursor with lock type 1, which is read-only in ADO; only the first row is
        ' examined.
        RecSet.Open(Cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, 1)
        If Not RecSet.EOF Then
            ' A NULL IsActive counts as not active, and so does any value other than "1".
            If IsDBNull(RecSet.Fields("IsActive").Value) = True Then
                RegistrationConfirmation = False
            Else
                If RecSet.Fields("IsActive").Value = "1" Then
                    RegistrationConfirmation = True
                    Dim crpt As New Simple3Des("<REGISTRY-ENCRYPTION-KEY>")
                    ' The date comes from the server's GETDATE rather than the local clock. Only
                    ' its date part is stored, as day, abbreviated month and four-digit year.
                    Dim LstVerificationDate As Date = CDate(RecSet.Fields("ServerDate").Value)
                    Dim VerDATE = Format(LstVerificationDate.Date, "dd-MMM-yyyy")
                    SetEncryptedLastVerificationDateToRegistry(crpt.EncryptData(VerDATE))
                    ' The user string is USERID, a hyphen, MCVersion, then the serial as two
                    ' digits: a SerialNumber of "7" gives "07", and a non-numeric one gives "00"
                    ' through Val.
                    Dim User As String = Trim(CStr(RecSet.Fields("USERID").Value)) + "-" + MCVersion + Format(Val(Trim(CStr(RecSet.Fields("SerialNumber").Value))), "00")
                    SetEncryptedUSERIDToRegistry(crpt.EncryptData(User))
                    Dim UpdCmd As New ADODB.Command
                    UpdCmd.ActiveConnection = WEBCon
                    ' Stamps the activation row with the server time, keyed by the same UID as the
                    ' query.
                    UpdCmd.CommandText = "update [USERACTIVATIONDETAILS] set [LastUsed] = getdate() where [UID] = ?"
                    UpdCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
                    AddTextParameter(UpdCmd, EncryptedCHILDID())
                    UpdCmd.Execute()
                Else
                    RegistrationConfirmation = False
                End If
            End If
        Else
            RegistrationConfirmation = False
        End If
        ' The recordset is closed on every path that ran the query, whether or not a row matched.
        RecSet.Close()

        Application.DoEvents()
        lblMsg.Text = "Checking for any New Message" + ControlChars.NewLine + ControlChars.NewLine + "from ELDELIN Solutions"
        lblMsg.ForeColor = Color.Teal
        Application.DoEvents()
        Sleep(750)
        Application.DoEvents()
        ' The new-message check runs after every query, whatever its result.
        CheckForNewMessage()
        Application.DoEvents()
        Sleep(750)
        Application.DoEvents()
        ' From here errors are ignored, so a failing Close cannot stop the function. WEBCon is
        ' closed only after CheckForNewMessage has run.
        On Error Resume Next
        WEBCon.Close()
        WEBCon = Nothing
    End Function
End Class
