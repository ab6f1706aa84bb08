' Keeps the recent-securities list and the chart program's settings. The recent list is a
' comma-separated file named winmc.dat in the Windows system directory. Each row holds a
' description, file name, symbol, name and a sequence number. SaveRecentSecurities rewrites that
' file through a temp file, and LoadRecentSecurities rebuilds the MDI parent's menu and grid from
' it, so the UI shows a change only after a load follows a save. Simple settings are string values
' under one HKEY_LOCAL_MACHINE key, read and written through Get/Set pairs that supply defaults on
' read. SaveViewStatus writes the active chart form's view state, encrypted field by field, to
' that form's own file.
Imports STOCKCHARTXLib
Imports System.Runtime.InteropServices
Imports Ionic.Zip
Imports System.Text
Imports System.IO

Partial Module Module1

    ''' <summary>
    ''' Adds the active chart to the recent list, drops a row from it, or both in one call. With
    ''' RemoveFromList False, the active chart is appended unless the duplicate scan finds it
    ''' already listed. With xFLD1 non-empty, any row whose four trimmed fields equal xFLD1 to xFLD4
    ''' is left out of the rewrite. Every surviving row gets its fifth field renumbered by its
    ''' position in the old file.
    ''' </summary>
    Public Sub SaveRecentSecurities(Optional ByVal RemoveFromList As Boolean = False _
                                    , Optional ByVal xFLD1 As String = "" _
                                    , Optional ByVal xFLD2 As String = "" _
                                    , Optional ByVal xFLD3 As String = "" _
                                    , Optional ByVal xFLD4 As String = "")

        ' Nothing is saved while the chart could not be loaded, so a failed chart never enters the
        ' list.
        If UnableToLoadChart Then Exit Sub

        Dim Dir As New System.Text.StringBuilder(MAX_PATH)
        ' GetSystemDirectory fills the buffer with the Windows system folder path; MAX_PATH sizes
        ' the buffer.
        GetSystemDirectory(Dir, MAX_PATH)
        Dim FleMCX As String = Dir.ToString + "\" + "winmc.dat"
        ' The temp file collects the new contents and is opened for append, once per written row.
        Dim FleMCX2 As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\" + "winmcTemp.dat"
        Dim LineCount As Integer = 1
        ' Creating an empty file here lets both parsers below open it without a missing-file
        ' error.
        If Not My.Computer.FileSystem.FileExists(FleMCX) Then

            Dim FileWriter2 As System.IO.StreamWriter
            FileWriter2 = My.Computer.FileSystem.OpenTextFileWriter(FleMCX, True)
            FileWriter2.Close()

        End If
        ' Removal skips the duplicate scan. Otherwise the scan exits the whole sub if the active
        ' chart is already listed, which leaves the file unchanged.
        If RemoveFromList Then
        ElseIf My.Computer.FileSystem.FileExists(FleMCX) Then

            Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
            FleMCX)
                MyReader2.TextFieldType = FileIO.FieldType.Delimited
                MyReader2.SetDelimiters(",")
                Dim currentRow2 As String()
                Dim tmpDesc2 As String = ""
                Dim tmpFileName2 As String = ""
                Dim tmpSymbol2 As String = ""
                Dim tmpName2 As String = ""
                ' Loop through all fields in the file. 
                Do While Not MyReader2.EndOfData
                    currentRow2 = MyReader2.ReadFields()
                    Dim currentField2 As String
                    tmpDesc2 = ""
                    tmpFileName2 = ""
                    tmpSymbol2 = ""
                    tmpName2 = ""

                    Dim CurrentColumn As Integer = 1
                    Dim frmShowChart2 As frmShowChart
                    ' Fields map by position: 1 description, 2 file, 3 symbol, 4 name. The fifth
                    ' field and any extras are ignored, and a short row leaves the missing fields
                    ' empty.
                    For Each currentField2 In currentRow2
                        Select Case CurrentColumn
                            Case 1 : tmpDesc2 = currentField2
                            Case 2 : tmpFileName2 = currentField2
                            Case 3 : tmpSymbol2 = currentField2
                            Case 4 : tmpName2 = currentField2
                        End Select

                        CurrentColumn = CurrentColumn + 1
                    Next
                    frmShowChart2 = MDIParent.ActiveMdiChild
                    ' With no active chart there is nothing to compare, so the scan stops and the
                    ' append below is skipped as well.
                    If frmShowChart2 Is Nothing Then Exit Do
                    With frmShowChart2
                        ' Description and name are both compared with MFsSelectedName, so a row
                        ' counts as a duplicate only when its first and fourth fields are equal.
                        If Trim(tmpDesc2) = Trim(.MFsSelectedName) _
                        And Trim(tmpFileName2) = Trim(.MFsSelectedFile) _
                        And Trim(tmpSymbol2) = Trim(.MFsSelectedSymbol) _
                        And Trim(tmpName2) = Trim(.MFsSelectedName) Then
                            Exit Sub
                        End If
                    End With

                    LineCount = LineCount + 1

                Loop

            End Using
        Else
            LineCount = 1
        End If

        ' The second pass copies every row to the temp file with each field trimmed.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
        FleMCX)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()
            Dim tmpDesc As String = ""
            Dim tmpFileName As String = ""
            Dim tmpSymbol As String = ""
            Dim tmpName As String = ""
            ' Loop through all fields in the file. 
            Dim Line As Integer = 0
            Do While Not MyReader.EndOfData
                currentRow = MyReader.ReadFields()
                Dim currentField As String
                tmpDesc = ""
                tmpFileName = ""
                tmpSymbol = ""
                tmpName = ""
                Dim CurrentColumn As Integer = 1
                For Each currentField In currentRow
                    Select Case CurrentColumn
                        Case 1 : tmpDesc = currentField
                        Case 2 : tmpFileName = currentField
                        Case 3 : tmpSymbol = currentField
                        Case 4 : tmpName = currentField
                    End Select

                    CurrentColumn = CurrentColumn + 1
                Next
                ' Line counts every row read, including a dropped one, so removal leaves a gap:
                ' removing row 2 of 3 writes rows numbered 1 and 3.
                Line = Line + 1

                Dim FileWriter As System.IO.StreamWriter
                ' The writer is opened and closed for each row, appending to the temp file each
                ' time.
                FileWriter = My.Computer.FileSystem.OpenTextFileWriter(FleMCX2, True)

                'check for Atribtes
                If Not xFLD1 = "" Then


                    ' The empty If branch is the removal: a row matching all four values is simply
                    ' not written. The xFLD values themselves are compared untrimmed against
                    ' trimmed fields.
                    If xFLD1 = Trim(tmpDesc) _
                    And xFLD2 = Trim(tmpFileName) _
                    And xFLD3 = Trim(tmpSymbol) _
                    And xFLD4 = Trim(tmpName) Then


                    Else
                        FileWriter.WriteLine(Trim(tmpDesc) + "," + Trim(tmpFileName) + "," + Trim(tmpSymbol) + "," + Trim(tmpName) + "," + CStr(Line))

                    End If

                Else
                    FileWriter.WriteLine(Trim(tmpDesc) + "," + Trim(tmpFileName) + "," + Trim(tmpSymbol) + "," + Trim(tmpName) + "," + CStr(Line))
                End If
                FileWriter.Close()

                ' DoEvents lets the UI process messages between rows.
                My.Application.DoEvents()

            Loop


            ' Line continues from the rows read. Three rows leave Line at 3, so the active chart
            ' is written as row 4; an empty file makes it row 1.
            If Not RemoveFromList Then

                Dim frmShowChart As frmShowChart

                frmShowChart = MDIParent.ActiveMdiChild

                With frmShowChart
                    If Not frmShowChart Is Nothing Then
                        Line = Line + 1

                        Dim FileWriter As System.IO.StreamWriter
                        FileWriter = My.Computer.FileSystem.OpenTextFileWriter(FleMCX2, True)
                        'check for Atribtes
                        If Not xFLD1 = "" Then


                            ' The new row is built from SecurityName, sSelectedSymbol and
                            ' MFsSelectedSymbol, not from the fields the duplicate scan compared.
                            ' The same xFLD filter applies, so the new row can be excluded too.
                            If xFLD1 = Trim(.SecurityName) _
                            And xFLD2 = Trim(.sSelectedSymbol) _
                            And xFLD3 = Trim(.MFsSelectedSymbol) _
                            And xFLD4 = Trim(.SecurityName) Then


                            Else
                                FileWriter.WriteLine(Trim(.SecurityName) _
                                + "," + Trim(.sSelectedSymbol) _
                                + "," + Trim(.MFsSelectedSymbol) _
                                + "," + Trim(.SecurityName) + "," + CStr(Line))
                            End If

                        Else
                            FileWriter.WriteLine(Trim(.SecurityName) _
                            + "," + Trim(.sSelectedSymbol) _
                            + "," + Trim(.MFsSelectedSymbol) _
                            + "," + Trim(.SecurityName) + "," + CStr(Line))
                        End If

                        FileWriter.Close()
                        My.Application.DoEvents()
                    End If

                End With
            End If
        End Using

        ' From here errors are ignored and each step runs regardless: the original is deleted, the
        ' temp file is copied over it, and then the temp file is deleted.
        On Error Resume Next
        If My.Computer.FileSystem.FileExists(FleMCX) Then My.Computer.FileSystem.DeleteFile(FleMCX)
        My.Computer.FileSystem.CopyFile(FleMCX2, FleMCX)
        My.Computer.FileSystem.DeleteFile(FleMCX2)

    End Sub

    ''' <summary>
    ''' Rebuilds the Recent Securities menu and the DGRecentSecurities grid from winmc.dat. Both are
    ''' cleared first, so calling it again never duplicates entries. The menu items stay disabled
    ''' when the file is absent.
    ''' </summary>
    Public Sub LoadRecentSecurities()

        With MDIParent

            .RecentSecuritiesToolStripMenuItem.DropDownItems.Clear()
            .DGRecentSecurities.Rows.Clear()
        End With
        Dim LineCount As Integer = 0

        Dim Dir As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(Dir, MAX_PATH)
        Dim FleMCX As String = Dir.ToString + "\" + "winmc.dat"
        Dim LineCounter As Integer = 0

        With MDIParent
            .RecentSecuritiesToolStripMenuItem.Enabled = False
            .ClearRecentSecuritiesListToolStripMenuItem.Enabled = False
        End With
        If My.Computer.FileSystem.FileExists(FleMCX) Then

            With MDIParent
                .RecentSecuritiesToolStripMenuItem.Enabled = True
                .ClearRecentSecuritiesListToolStripMenuItem.Enabled = True
            End With

            Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
            FleMCX)
                MyReader2.TextFieldType = FileIO.FieldType.Delimited
                MyReader2.SetDelimiters(",")
                Dim currentRow2 As String()
                Dim tmpDesc2 As String = ""
                Dim tmpFileName2 As String = ""
                Dim tmpSymbol2 As String = ""
                Dim tmpName2 As String = ""
                Dim tmpFlag As Boolean = True
                ' Loop through all fields in the file. 
                Do While Not MyReader2.EndOfData
                    currentRow2 = MyReader2.ReadFields()
                    Dim currentField2 As String
                    tmpDesc2 = ""
                    tmpFileName2 = ""
                    tmpSymbol2 = ""
                    tmpName2 = ""
                    Dim CurrentColumn As Integer = 1

                    For Each currentField2 In currentRow2

                        Select Case CurrentColumn
                            Case 1 : tmpDesc2 = currentField2
                            Case 2 : tmpFileName2 = currentField2
                            Case 3 : tmpSymbol2 = currentField2
                            Case 4 : tmpName2 = currentField2
                        End Select

                        CurrentColumn = CurrentColumn + 1
                    Next

                    With MDIParent
                        ' Rows with a blank description are kept out of the grid, though they
                        ' still get a menu item below.
                        If Not Trim(tmpDesc2) = "" Then
                            Dim RowIdx As Integer = .DGRecentSecurities.Rows.Add()
                            .DGRecentSecurities.Rows(RowIdx).Cells(0).Value = tmpDesc2
                            .DGRecentSecurities.Rows(RowIdx).Cells(1).Value = tmpFileName2
                            .DGRecentSecurities.Rows(RowIdx).Cells(2).Value = tmpSymbol2
                            .DGRecentSecurities.Rows(RowIdx).Cells(3).Value = tmpName2
                        End If
                    End With


                    LineCounter = LineCounter + 1

                    With MDIParent
                        Dim MFlst As New ToolStripMenuItem
                        ' The menu number is the row's position in the file, not its stored fifth
                        ' field. A single & is doubled so WinForms shows it literally instead of
                        ' treating it as a mnemonic marker.
                        MFlst.Text = CStr(LineCounter) + ". " + Replace(tmpDesc2, "&", "&&")
                        ' The item opens its security as a double-click in the Recent Securities window does.
                        MFlst.Tag = tmpFileName2
                        AddHandler MFlst.Click, AddressOf .RecentSecurityMenuItem_Click
                        .RecentSecuritiesToolStripMenuItem.DropDownItems.Add(MFlst)
                    End With

                Loop

            End Using

            With MDIParent
                Dim col As System.Windows.Forms.DataGridViewColumn
                col = .DGRecentSecurities.Columns(0)
                ' The grid is sorted by description ascending, so its order can differ from the
                ' menu's file order. The first row is then selected when any rows exist.
                .DGRecentSecurities.Sort(col, System.ComponentModel.ListSortDirection.Ascending)
                If Not .DGRecentSecurities.Rows.Count = 0 Then
                    .DGRecentSecurities.Rows(0).Cells(0).Selected = True
                End If
                .DGRecentSecurities.Refresh()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Stores the folder that holds the active chart's sSelectedSymbol path, so C:\Data\ABC.csv
    ''' gives C:\Data. Does nothing when no chart is active.
    ''' </summary>
    Public Sub SaveLastSecurityPath()

        Dim LastPTH As String

        Dim frmShowChart As frmShowChart = MDIParent.ActiveMdiChild
        If frmShowChart Is Nothing Then
            Exit Sub
        Else
            LastPTH = My.Computer.FileSystem.GetParentPath(frmShowChart.sSelectedSymbol)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "LastPath", LastPTH)
        End If
    End Sub

    Public Sub SetLastSecurityPath(ByVal LastPTH As String)

        ' Writes the same LastPath value that SaveLastSecurityPath writes, taking the caller's
        ' path as it is.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "LastPath", LastPTH)

    End Sub

    Public Function GetLastSecurityPath() As String

        ' Registry.GetValue returns Nothing when the key itself is missing, and the default only
        ' when the value is missing; CStr turns Nothing into an empty string.
        GetLastSecurityPath = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "LastPath", ""))

    End Function

    Public Sub SetTheme(ByVal THEME As String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "Theme", THEME)
    End Sub

    Public Function GetTheme() As String
        GetTheme = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "Theme", "SchemeI")
        ' This check catches the missing-key case, where GetValue returns Nothing instead of the
        ' default.
        If GetTheme = Nothing Then GetTheme = "SchemeI"
    End Function

    Public Sub SetLoadDays(ByVal LoadDys As String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "LoadDays", LoadDys)
    End Sub

    Public Function GetLoadDays() As String
        ' The default 1400 is numeric and is converted to a string on return. A missing key yields
        ' Nothing rather than "1400"; GetShowDays and its default 60 behave the same way.
        GetLoadDays = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "LoadDays", 1400)
    End Function

    Public Sub SetChartColourScheme(ByVal ChartColorScheme As String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ChartColourScheme", ChartColorScheme)
    End Sub

    Public Function GetChartColourScheme() As String
        GetChartColourScheme = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ChartColourScheme", "None")
    End Function

    Public Sub SetShowVOLUME(ByVal ShowVol As String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ShowVOLUME", ShowVol)
    End Sub

    Public Function GetShowVOLUME() As String
        GetShowVOLUME = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ShowVOLUME", "Yes")
    End Function

    Public Sub SetShowDays(ByVal ShowDys As String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ShowDays", ShowDys)
    End Sub

    Public Function GetShowDays() As String
        GetShowDays = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ShowDays", 60)
    End Function

    Public Sub SetChartTemplate(ByVal ChartTemplate As String)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ChartTemplate", ChartTemplate)
    End Sub

    Public Function GetChartTemplate() As String
        GetChartTemplate = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "ChartTemplate", "None")
    End Function

    Public Function GetMetaDataPath() As String
        ' These two read from a sibling key of the application's own key, and this module never
        ' writes them.
        GetMetaDataPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\Meta-Data", "ApplicationPath", "")
    End Function

    Public Function GetLastMetaDataSecurityFolderPath() As String
        GetLastMetaDataSecurityFolderPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\Meta-Data", "LastPath", "")
    End Function

    ''' <summary>
    ''' Saves the active chart's view state as one encrypted line in its FileMCI3 file. The save is
    ''' skipped when no chart is active or while CalledFromLoadViewStatus is set, so applying a
    ''' loaded view does not write it straight back.
    ''' </summary>
    Public Sub SaveViewStatus()

        Dim frmShowChart As frmShowChart = MDIParent.ActiveMdiChild
        If frmShowChart Is Nothing Then Exit Sub
        If CalledFromLoadViewStatus Then Exit Sub
        With frmShowChart
            Dim FleWriter As System.IO.StreamWriter

            ' Before encrypting, the grid flags are stored on the form as Yes/No. The scale side
            ' is stored as Left when ScaleAlignment is 1 and as Right otherwise.
            .vGridX = IIf(.VelriVia.XGrid, "Yes", "No")
            .vGridY = IIf(.VelriVia.YGrid, "Yes", "No")
            .vScale = IIf(.VelriVia.ScaleAlignment = 1, "Left", "Right")

            .vVisibleFirst = .VelriVia.FirstVisibleRecord
            .vVisibleLast = .VelriVia.LastVisibleRecord
            ' Zoom is the visible span in records: a first record of 100 and a last of 160 give
            ' 60.
            .vZoom = .vVisibleLast - .vVisibleFirst

            My.Application.DoEvents()

            ' Each value has commas and line feeds removed by RemoveCommaAndLF before encryption,
            ' and decryption needs the same key.
            Dim sCrpt As New Simple3Des("147852")

            Dim vCRPTChartType As String = sCrpt.EncryptData(RemoveCommaAndLF(.vChartType))
            Dim vCRPTPeriodicity As String = sCrpt.EncryptData(RemoveCommaAndLF(.vPeriodicity))
            Dim vCRPTGridX As String = sCrpt.EncryptData(RemoveCommaAndLF(.vGridX))
            Dim vCRPTGridY As String = sCrpt.EncryptData(RemoveCommaAndLF(.vGridY))
            Dim vCRPTScale As String = sCrpt.EncryptData(RemoveCommaAndLF(.vScale))
            Dim vCRPTZoom As String = sCrpt.EncryptData(RemoveCommaAndLF(CStr(.vZoom)))
            Dim vCRPTVisibleFirst As String = sCrpt.EncryptData(RemoveCommaAndLF(CStr(.vVisibleFirst)))
            Dim vCRPTVisibleLast As String = sCrpt.EncryptData(RemoveCommaAndLF(CStr(.vVisibleLast)))
            Dim vCRPTRecordCount As String = sCrpt.EncryptData(RemoveCommaAndLF(CStr(.VelriVia.RecordCount)))
            Dim vCRPTMethod As String = sCrpt.EncryptData(RemoveCommaAndLF(.vMethod))

            My.Application.DoEvents()

            ' The old file is deleted and then opened with append False, so the file holds only
            ' this one line.
            If My.Computer.FileSystem.FileExists(frmShowChart.FileMCI3) Then
                My.Computer.FileSystem.DeleteFile(frmShowChart.FileMCI3)
            End If

            FleWriter = My.Computer.FileSystem.OpenTextFileWriter(.FileMCI3, False)

            My.Application.DoEvents()


            ' The ten fields are written in a fixed order: chart type, periodicity, X grid, Y
            ' grid, scale, zoom, first visible, last visible, record count, method. A reader must
            ' split them back in that order.
            FleWriter.WriteLine(vCRPTChartType + "," _
            + vCRPTPeriodicity + "," _
            + vCRPTGridX + "," _
            + vCRPTGridY + "," _
            + vCRPTScale + "," _
            + vCRPTZoom + "," _
            + vCRPTVisibleFirst + "," _
            + vCRPTVisibleLast + "," _
            + vCRPTRecordCount + "," _
            + vCRPTMethod)

            My.Application.DoEvents()

            FleWriter.Close()

            My.Application.DoEvents()

        End With

    End Sub


End Module
