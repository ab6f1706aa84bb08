''' <summary>
''' Keeps the application's licensing state in the local-machine registry and reads hardware
''' identifiers. Two countdown counters, demo and verification, are stored as integer codes offset
''' by 65: their setters reset to the full allowance when passed True and subtract one when passed
''' False, and the COUNT functions turn the stored code back into uses left. DemoCheck ties these
''' together: it spends one demo use per launch unless CalledFromMainMenu is set, then shows the
''' demo and registration dialogs unless the submission flag reads "1". The other members move plain
''' or encrypted strings to and from fixed value names, and the Encrypted functions pass the stored
''' text through Simple3Des.DecryptData.
''' </summary>
Module mdlRegistration
    ''' <summary>
    ''' When True, DemoCheck leaves the demo counter untouched, so a check run again from inside the
    ''' program does not spend another use.
    ''' </summary>
    Public CalledFromMainMenu As Boolean = False
    ' Functions To Access Demo Information Passed On To The Registry
    ' Get Demo Information From The Registry
    Public Function GetCNTRFromRegistry() As String
        Dim sVal As String
        ' GetValue gives the "" default when the value is missing and Nothing when the key itself
        ' is missing; both compare equal to "" in DemoCheck.
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProcessID", "")
        GetCNTRFromRegistry = sVal
    End Function

    ' Set Demo Information To The Registry
    Public Sub SetCNTRToRegistry(NEWVALUE As Boolean)
        ' False decrements: the stored code is converted with CDbl and lowered by one, so 95
        ' becomes 94. If CDbl fails on an empty or non-numeric value, On Error Resume Next skips
        ' the write instead of raising.
        If NEWVALUE = False Then
            On Error Resume Next
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProcessID", Asc(Chr(Math.Round(CDbl(GetCNTRFromRegistry) - 1))))
        Else
            ' True resets the counter to DemoNoOfTimes plus 65, so a DemoNoOfTimes of 30 stores
            ' 95. On Error Resume Next is not reached on this path, so a failed write raises to
            ' the caller.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProcessID", Asc(Chr(DemoNoOfTimes + 65)))
        End If

    End Sub

    ''' <summary>
    ''' Returns the demo uses left. DemoNoOfTimes cancels out of every expression here, so the
    ''' result is the stored code minus 65, clamped at zero. For example, 94 gives 29, 66 gives 1
    ''' through the first branch below, and 60 gives -5, which is clamped to 0.
    ''' </summary>
    Public Function DEMOCOUNT() As Integer
        Dim RetVal As Integer = 0

        ' The registry string is converted to a number by late binding, so an empty stored string
        ' raises a conversion error here.
        If (DemoNoOfTimes - (DemoNoOfTimes + 65 - GetCNTRFromRegistry())) <= 1 Then
            RetVal = 0
        End If


        If DemoNoOfTimes - (DemoNoOfTimes + 65 - GetCNTRFromRegistry()) - 1 = 0 Then
            RetVal = 1
        Else
            RetVal = Math.Round(DemoNoOfTimes - (65 + DemoNoOfTimes - GetCNTRFromRegistry()))
            If RetVal < 0 Then RetVal = 0
        End If

        Return RetVal
    End Function

    ' Functions To Access Verification Counter Information Passed On To The Registry
    ' Get Verification Counter From The Registry
    Public Function GetVerificationCNTRFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "AddressID", "")
        GetVerificationCNTRFromRegistry = sVal
    End Function

    ' Set Verification Counter To The Registry
    Public Sub SetVerificationCNTRToRegistry(NEWVALUE As Boolean)
        If NEWVALUE = False Then
            On Error Resume Next
            ' This is the same decrement as the demo counter, applied to the AddressID value, and
            ' it also skips the write when the conversion fails.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "AddressID", Asc(Chr(Math.Round(CDbl(GetVerificationCNTRFromRegistry) - 1))))
        Else
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "AddressID", Asc(Chr(VerificationNoOfTimes + 65)))
        End If

    End Sub

    ''' <summary>
    ''' Mirrors DEMOCOUNT for the verification counter: the result is the stored code minus 65,
    ''' never below zero.
    ''' </summary>
    Public Function VerificationCOUNT() As Integer
        Dim RetVal As Integer = 0

        If (VerificationNoOfTimes - (VerificationNoOfTimes + 65 - GetVerificationCNTRFromRegistry())) <= 1 Then
            RetVal = 0
        End If


        If VerificationNoOfTimes - (VerificationNoOfTimes + 65 - GetVerificationCNTRFromRegistry()) - 1 = 0 Then
            RetVal = 1
        Else
            RetVal = Math.Round(VerificationNoOfTimes - (65 + VerificationNoOfTimes - GetVerificationCNTRFromRegistry()))
            If RetVal < 0 Then RetVal = 0
        End If

        Return RetVal
    End Function


    ' Functions To Access Computer UID Passed On To The Registry
    ' Get UID Number From The Registry
    Public Function GetUIDFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\DeviceCache", "DeviceGUID", "")
        GetUIDFromRegistry = sVal
    End Function

    ' Set UID In To The Registry
    Public Sub SetUIDToRegistry(ByVal sUID As String)

        ' No error handler is set here, so a failed write reaches the caller.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\DeviceCache", "DeviceGUID", sUID)

    End Sub


    ' Encrypted LastVerificationDate Date From The Registry
    Public Function GetEncryptedLastVerificationDateFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "AquiredAddress", "")
        GetEncryptedLastVerificationDateFromRegistry = sVal
    End Function

    ' Set Encrypted LastVerificationDate Date To The Registry
    Public Sub SetEncryptedLastVerificationDateToRegistry(ByVal sVal As String)
        On Error Resume Next
        ' Write errors are swallowed, so the caller cannot tell whether the value was saved.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "AquiredAddress", sVal)
    End Sub

    ' Get Encrypted CHILDID From The Registry
    Public Function GetEncryptedCHILDIDFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ZoneParse", "")
        GetEncryptedCHILDIDFromRegistry = sVal
    End Function

    ' Set Encrypted CHILDID To The Registry
    Public Sub SetEncryptedCHILDIDToRegistry(ByVal sVal As String)
        On Error Resume Next
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ZoneParse", sVal)
    End Sub


    ' Functions To Access User Information Passed On To The Registry
    ' Get Activation Key From The Registry
    Public Function GetActivationKeyFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ActivationKey", "")
        GetActivationKeyFromRegistry = sVal
    End Function

    ' Set Activation Key In To The Registry
    Public Sub SetActivationKeyToRegistry(ByVal sActivationKey As String)

        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ActivationKey", sActivationKey)

    End Sub

    ' Get User ID Number From The Registry
    Public Function GetUserIDFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "UserID", "")
        GetUserIDFromRegistry = sVal
    End Function

    ' Set User ID In To The Registry
    Public Sub SetUserIDToRegistry(ByVal sUserID As String)

        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "UserID", sUserID)

    End Sub

    ' Get Email ID From The Registry
    Public Function GetEmailIDFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "EmailID", "")
        GetEmailIDFromRegistry = sVal
    End Function

    ' Set Email ID In To The Registry
    Public Sub SetEmailIDToRegistry(ByVal sEmailID As String)

        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "EmailID", sEmailID)

    End Sub

    ' Get Reference Number From The Registry
    Public Function GetReferenceNumberFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ReferenceNumber", "")
        GetReferenceNumberFromRegistry = sVal
    End Function

    ' Set Reference Number In To The Registry
    Public Sub SetReferenceNumberToRegistry(ByVal sReferenceNumber As String)

        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ReferenceNumber", sReferenceNumber)

    End Sub


    ' Get Encrypted Registration Flag Information From The Registry
    Public Function GetRegistrationSubmissionCompletedFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProtocolId", 0)
        ' Chr turns the stored code back into a one-character string. The default of 0 yields
        ' character 0, so the flag reads "1" only when 49 was stored.
        sVal = Chr(sVal)
        GetRegistrationSubmissionCompletedFromRegistry = sVal
    End Function

    ' Set Encrypted Registration Flag In To The Registry
    Public Sub SetRegistrationSubmissionCompletedToRegistry(ByVal sVal As String)
        On Error Resume Next
        ' Asc keeps only the first character's code, so "1" is stored as 49. An empty string makes
        ' Asc fail, and the write is then skipped.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProtocolId", Asc(sVal))
    End Sub

    ' Functions To Access Encrypted EmailID Information Passed On To The Registry
    ' Get Encrypted EmailID From The Registry
    Public Function GetEncryptedEmailIDFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProcessDump", "")
        GetEncryptedEmailIDFromRegistry = sVal
    End Function

    ' Set Encrypted EmailID In To The Registry
    Public Sub SetEncryptedEmailIDToRegistry(ByVal sVal As String)
        On Error Resume Next
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProcessDump", sVal)
    End Sub
    ' Get Encrypted USERID From The Registry
    Public Function GetEncryptedUSERIDFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ResourceDump", "")
        GetEncryptedUSERIDFromRegistry = sVal
    End Function

    ' Set Encrypted USERID In To The Registry
    Public Sub SetEncryptedUSERIDToRegistry(ByVal sVal As String)
        On Error Resume Next
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ResourceDump", sVal)
    End Sub

    ' Get Encrypted REFERENCEID From The Registry
    Public Function GetEncryptedREFERENCEIDFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ApplicationDump", "")
        GetEncryptedREFERENCEIDFromRegistry = sVal
    End Function

    ' Set Encrypted REFERENCEID In To The Registry
    Public Sub SetEncryptedREFERENCEIDToRegistry(ByVal sVal As String)
        On Error Resume Next
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ApplicationDump", sVal)
    End Sub

    ' Get Encrypted REGISTEREDTO From The Registry
    Public Function GetEncryptedREGISTEREDTOFromRegistry() As String
        Dim sVal As String
        sVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "CoreDump", "")
        GetEncryptedREGISTEREDTOFromRegistry = sVal
    End Function

    ' Set Encrypted REGISTEREDTO In To The Registry
    Public Sub SetEncryptedREGISTEREDTOToRegistry(ByVal sVal As String)
        On Error Resume Next
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "CoreDump", sVal)
    End Sub

    ''' <summary>
    ''' The result reports whether demo uses remain after the dialogs. When the flag reads "1", no
    ''' branch assigns the result, so the Boolean default False is returned.
    ''' </summary>
    Public Function DemoCheck() As Boolean
        If CalledFromMainMenu = False Then


            ' On first run there is no counter, so it is set to the full allowance; every later
            ' launch subtracts one.
            If GetCNTRFromRegistry() = "" Then
                SetCNTRToRegistry(True)
            Else
                SetCNTRToRegistry(False)
            End If
        End If

        If GetRegistrationSubmissionCompletedFromRegistry() = "1" Then
        Else
            frmDemoCheck.ShowDialog()
            ' ShowRegistrationForm is read only after frmDemoCheck has closed, so whatever the
            ' demo dialog leaves in it decides whether registration is offered.
            If ShowRegistrationForm = True Then
                frmRegistration.ShowDialog()
            End If
            ' The count is read after both dialogs, so any counter change they make is reflected
            ' in the result.
            If DEMOCOUNT() = 0 Then
                DemoCheck = False
            Else
                DemoCheck = True
            End If
        End If

    End Function
    Public Function MBSerialNumber() As String
        Dim colItems As Object
        Dim objItem As Object
        Dim objWMIService As Object

        Dim strs As String = ""

        ' The WMI service is bound through late-bound COM objects, so property names such as
        ' SerialNumber are resolved only at run time.
        objWMIService = GetObject("WinMgmts:")

        colItems = objWMIService.InstancesOf("Win32_BaseBoard")
        ' Only the first baseboard instance is used because of the Exit For.
        For Each objItem In colItems
            strs = strs & objItem.SerialNumber
            Exit For
        Next objItem
        MBSerialNumber = Trim(strs)

        ' A blank serial is replaced by a fixed placeholder, so callers always get a non-empty
        ' string.
        If Trim(MBSerialNumber) = "" Then
            MBSerialNumber = "CSN00000"
        End If
    End Function
    Public Function HDDSerialNumber() As String
        Dim objFSO As Object, objDrive As Object

        Dim strDrive As String
        strDrive = "C:"
        ' FileSystemObject resolves "C:" to its drive, and Drive.SerialNumber is the volume serial
        ' number. A volume serial of 123456789 gives "HDSN123456789".
        objFSO = CreateObject("Scripting.FileSystemObject")
        objDrive = objFSO.GetDrive(objFSO.GetDriveName( _
        objFSO.GetAbsolutePathName(strDrive)))

        HDDSerialNumber = "HDSN" & objDrive.SerialNumber

    End Function
    Public Function EncryptedEmailID() As String

        ' Despite their names, these functions return DecryptData's output for the stored text.
        ' Each builds a fresh Simple3Des from the same key string, so stored values only read back
        ' when they were produced with that key.
        Dim oSimple As New Simple3Des("YOUR_ENCRYPTION_KEY")
        EncryptedEmailID = oSimple.DecryptData(GetEncryptedEmailIDFromRegistry)

    End Function

    Public Function EncryptedUSERID() As String

        Dim oSimple As New Simple3Des("YOUR_ENCRYPTION_KEY")
        EncryptedUSERID = oSimple.DecryptData(GetEncryptedUSERIDFromRegistry)

    End Function


    Public Function EncryptedCHILDID() As String

        Dim oSimple As New Simple3Des("YOUR_ENCRYPTION_KEY")
        EncryptedCHILDID = oSimple.DecryptData(GetEncryptedCHILDIDFromRegistry)

    End Function
    Public Function EncryptedReferenceID() As String

        Dim oSimple As New Simple3Des("YOUR_ENCRYPTION_KEY")
        EncryptedReferenceID = oSimple.DecryptData(GetEncryptedREFERENCEIDFromRegistry)

    End Function
    Public Function EncryptedRegisteredTo() As String

        Dim oSimple As New Simple3Des("YOUR_ENCRYPTION_KEY")
        EncryptedRegisteredTo = oSimple.DecryptData(GetEncryptedREGISTEREDTOFromRegistry)

    End Function

    Public Function EncryptedLastVerificationDate() As String
        Dim oSimple As New Simple3Des("YOUR_ENCRYPTION_KEY")
        ' The last-verification date comes back as whatever string DecryptData yields; no date
        ' parsing happens here.
        EncryptedLastVerificationDate = oSimple.DecryptData(GetEncryptedLastVerificationDateFromRegistry)
    End Function
End Module
