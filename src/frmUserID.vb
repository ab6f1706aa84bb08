Imports ADODB
''' <summary>
''' Confirms a user's registration against the web database: the typed USER ID is checked against
''' the activation record keyed by the encrypted child ID, and on a match the activation date is
''' stamped inside a transaction and the registration state is written to the registry. A timer
''' enables the Verify button only while the ID box has text. CloseThisApplication starts True and
''' becomes False only after a successful verification. Together with a demo count at or below zero,
''' it decides whether closing or cancelling ends the whole program. DBTransactionActive tells the
''' error handler whether a rollback is needed.
''' </summary>
Public Class frmUserID

    Private DBTransactionActive As Boolean = False
    Private CloseThisApplication As Boolean = True

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.txtUSERID.Text = "" Then
            Me.btnVerify.Enabled = False
        Else
            Me.btnVerify.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a command on the shared web connection with one positional parameter bound to the
    ''' encrypted child ID. Appending "" turns Nothing into an empty string, and Math.Max keeps the
    ''' parameter size at least 1 even for an empty ID.
    ''' </summary>
    Private Function CreateUIDCommand(ByVal CommandText As String) As ADODB.Command
        Dim ChildID As String = EncryptedCHILDID() & ""
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = WEBCon
        Cmd.CommandText = CommandText
        Cmd.Parameters.Append(Cmd.CreateParameter("UID", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, ChildID.Length), ChildID))
        Return Cmd
    End Function

    Private Sub btnVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerify.Click

        ' Both checks must pass before any database work; the connection opened here is closed at
        ' the end of both the normal path and the error path below.
        If Not CheckForInternetConnection() Then Exit Sub
        If Not OpenWebConnection() Then Exit Sub

        Me.btnVerify.Enabled = False

        Dim RS As New ADODB.Recordset

        ' A forward-only, read-only cursor suffices because only the first matching row is
        ' examined.
        RS.Open(CreateUIDCommand("select m.[USERID], a.[ReferenceNumber], a.[SerialNumber], a.[ActivationKey], a.[IsActive] from " & _
        "[USERMASTER] m inner join [USERACTIVATIONDETAILS] a on m.[UID] = a.[REFUID] where a.[UID] = ?") _
        , , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not RS.EOF Then
            If Not IsDBNull(RS.Fields("USERID").Value) And Not IsDBNull(RS.Fields("SerialNumber").Value) And _
            Not IsDBNull(RS.Fields("IsActive").Value) Then
                ' The expected ID is the stored USERID, a dash, MCVersion and the serial number
                ' padded to two digits. For USERID ABC, MCVersion V and serial 7, the user must
                ' type ABC-V07, and the reference box must also equal the stored ReferenceNumber.
                If (Me.txtUSERID.Text = RS.Fields("USERID").Value & "-" & MCVersion & Format(RS.Fields("SerialNumber").Value, "00")) And _
                (Me.txtRefeenceNumber.Text = RS.Fields("ReferenceNumber").Value) Then

                    If RS.Fields("ActivationKey").Value.ToString <> "" Then
                        SetActivationKeyToRegistry(RS.Fields("ActivationKey").Value.ToString)
                    End If
                    ' From here any runtime error jumps to L0, which rolls back if a transaction
                    ' is open, re-enables Verify and closes the recordset and connection.
                    On Error GoTo L0
                    WEBCon.BeginTrans()
                    DBTransactionActive = True

                    Dim mStr As String = ""
                    mStr = "Update [USERACTIVATIONDETAILS] set [ActivationDate] = getdate() where [UID] = ?"
                    ' The same UID parameter keys the update, so only activation rows for this
                    ' child ID get the server's current time.
                    CreateUIDCommand(mStr).Execute()


                    WEBCon.CommitTrans()
                    DBTransactionActive = False

                    Dim EDS As New Simple3Des("<ENCRYPTION_KEY>")
                    SetEncryptedUSERIDToRegistry(EDS.EncryptData(Me.txtUSERID.Text))

                    SetCNTRToRegistry(True)

                    SetVerificationCNTRToRegistry(True)

                    My.Forms.MDIParent.RegistrationToolStripMenuItem.Visible = False
                    Me.Panel2.Visible = True
                    ' Clearing this flag lets the form close without ending the application even
                    ' when the demo count is exhausted.
                    CloseThisApplication = False


                Else
                    MsgBox(" Registration Confirmation Failed        " & vbNewLine & vbNewLine & _
                    " Please Enter Correct USER ID", MsgBoxStyle.Critical, "VelriVia®")
                    Me.txtUSERID.SelectAll()
                    Me.txtUSERID.Focus()
                End If
            Else
                MsgBox(" USER ID Not yet Generated       ", MsgBoxStyle.Information, "VelriVia®")
            End If
        Else
            MsgBox(" InCorrect USER ID       ", MsgBoxStyle.Critical, "VelriVia®")
        End If

        RS.Close()
        RS = Nothing

        WEBCon.Close()
        WEBCon = Nothing

        Exit Sub
L0:
        Me.btnVerify.Enabled = True
        If DBTransactionActive Then
            WEBCon.RollbackTrans()
        End If
        DBTransactionActive = False
        MsgBox(" Unable to Connect to Web Server       " & vbNewLine & vbNewLine & _
        "   Please try after some time", MsgBoxStyle.Critical, "VelriVia®")

        RS.Close()
        RS = Nothing

        WEBCon.Close()
        WEBCon = Nothing
    End Sub

    Private Sub frmUserID_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.txtUSERID.Focus()
    End Sub

    Private Sub frmUserID_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With no demo runs left and no successful verification, End stops the whole application
        ' rather than returning to the main window.
        If DEMOCOUNT() <= 0 Then
            If CloseThisApplication = True Then
                End
            End If
        End If
        My.Application.DoEvents()

    End Sub
    Private Sub frmUserID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        ' Panel2 is laid exactly over Panel1, so showing it after verification covers the entry
        ' controls.
        Me.Panel2.Location = New System.Drawing.Point(Me.Panel1.Location.X, Me.Panel1.Location.Y)
        DemoCheck()
        Me.lblEmail.Text = EncryptedEmailID
        Me.lblNoOfTimes.Text = DEMOCOUNT()
        Me.txtRefeenceNumber.Text = EncryptedReferenceID()

        ' When the demo is used up, the remaining-count labels are hidden and lblInfo6 is shown
        ' instead.
        If DEMOCOUNT() <= 0 Then

            lblInfo4.Visible = False
            lblInfo5.Visible = False
            lblNoOfTimes.Visible = False
            lblInfo6.Visible = True

        End If

        Me.txtUSERID.Focus()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel follows the same rule as FormClosing: an exhausted demo without verification ends
        ' the program.
        If DEMOCOUNT() <= 0 Then

            If CloseThisApplication = True Then
                End

            Else
                Me.Close()
                My.Application.DoEvents()

            End If

        Else

            Me.Close()
            My.Application.DoEvents()

        End If

    End Sub
End Class
