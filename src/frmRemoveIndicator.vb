''' <summary>
''' Lets the user remove indicators from the active chart window, either one at a time or all at
''' once. The indicator list is read from the chart's FileMCI2 file: each CSV row is decrypted field
''' by field, and its first field is shown in the list box. Every activation and every removal
''' re-reads that file through PopulateListBox, which also switches between the list and Panel1 and
''' sets which remove buttons are enabled. After a removal, the data window labels are reset and the
''' chart refreshes its data; once no indicators remain, the file is deleted.
''' </summary>
Public Class frmRemoveIndicator

    ''' <summary>
    ''' Handled on Activated rather than Load, so the list matches the current file each time the
    ''' form is brought forward.
    ''' </summary>
    Private Sub frmRemoveIndicator_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        PopulateListBox()

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        ' The selected text is the decrypted first field of a row; the list is re-read afterwards
        ' so it reflects the file after removal.
        RemoveIndicaor(ListBox1.Text)
        PopulateListBox()
        frmDataWindow.ResetAllLabels()
        ' Assumes the active MDI child is a frmShowChart; the cast throws otherwise.
        Dim f As frmShowChart = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
        f.UpdateDataInWindow()

        ' PopulateListBox hides the list when the file is missing or yields no rows, so a hidden
        ' list here means the last indicator was just removed and the leftover file is deleted.
        If ListBox1.Visible = False Then
            If My.Computer.FileSystem.FileExists(f.FileMCI2) Then
                My.Computer.FileSystem.DeleteFile(f.FileMCI2)
            End If
        End If
        My.Application.DoEvents()

    End Sub
    Private Sub PopulateListBox()

        Dim f1 As frmShowChart = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)

        ' Starts from the state with indicators shown; both early exits below switch to Panel1
        ' with both buttons disabled.
        ListBox1.Visible = True
        Panel1.Visible = False
        cmdRemove.Enabled = True
        cmdRemoveAll.Enabled = True

        If My.Computer.FileSystem.FileExists(f1.FileMCI2) = False Then
            ListBox1.Visible = False
            Panel1.Visible = True
            cmdRemove.Enabled = False
            cmdRemoveAll.Enabled = False
            Exit Sub
        End If

        ' A single decryptor, built from a fixed key string, decrypts every field individually.
        Dim smple3desClass As New Simple3Des("147852")

        Dim indicatorName As String = ""
        Dim field2 As String = ""
        Dim field3 As String = ""
        Dim field4 As String = ""
        Dim field5 As String = ""
        Dim field6 As String = ""
        Dim field7 As String = ""
        Dim field8 As String = ""
        Dim field9 As String = ""


        Dim field10 As String = ""


        ' Cleared first so repeated activations don't duplicate entries.
        ListBox1.Items.Clear()

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(f1.FileMCI2)

            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()

            While Not MyReader.EndOfData
                ' A malformed line is caught and skipped, so it adds no entry and the remaining
                ' rows are still read.
                Try
                    currentRow = MyReader.ReadFields()
                    Dim currentField As String
                    Dim ctr As Integer = 1

                    ' ctr numbers fields from 1; only the first ten are matched, and any further
                    ' field falls through the Select.
                    For Each currentField In currentRow
                        currentField = AddCommaAndLF(smple3desClass.DecryptData(currentField))
                        Select Case ctr
                            Case 1
                                indicatorName = ""
                                indicatorName = currentField
                            Case 2
                                field2 = ""
                                field2 = currentField
                            Case 3
                                field3 = ""
                                field3 = currentField
                            Case 4
                                field4 = ""
                                field4 = currentField
                            Case 5
                                field5 = ""
                                field5 = currentField
                            Case 6
                                field6 = ""
                                field6 = currentField
                            Case 7
                                field7 = ""
                                field7 = currentField
                            Case 8
                                field8 = ""
                                field8 = currentField
                            Case 9
                                field9 = ""
                                field9 = currentField
                            Case 10
                                field10 = ""
                                field10 = currentField
                        End Select
                        ctr += 1
                    Next
                    ListBox1.Items.Add(indicatorName)

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            End While
        End Using

        ' Reaching here with no items means the file existed but no row parsed, which is treated
        ' like a missing file.
        If ListBox1.Items.Count = 0 Then
            ListBox1.Visible = False
            Panel1.Visible = True
            cmdRemove.Enabled = False
            cmdRemoveAll.Enabled = False
            Exit Sub
        End If

        ' Preselects the first indicator so Remove always has a name to pass.
        ListBox1.SelectedIndex = 0

        ' Remove All is offered only for two or more indicators; with exactly one, it stays
        ' disabled.
        If ListBox1.Items.Count > 1 Then
            cmdRemoveAll.Enabled = True
        Else
            cmdRemoveAll.Enabled = False
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub cmdRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveAll.Click

        Dim str As String = " Do you want to Remove All Indicators ?     "
        Dim result As MsgBoxResult = MsgBox(str, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®")
        If result = MsgBoxResult.Yes Then

            Dim f1 As frmShowChart = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
            ' After the file is deleted, PopulateListBox finds no file and shows Panel1 with both
            ' buttons disabled.
            RemoveAllIndicators()
            My.Application.DoEvents()
            If My.Computer.FileSystem.FileExists(f1.FileMCI2) Then
                My.Computer.FileSystem.DeleteFile(f1.FileMCI2)
            End If
            My.Application.DoEvents()
            PopulateListBox()
            frmDataWindow.ResetAllLabels()
            f1.UpdateDataInWindow()
        End If

        My.Application.DoEvents()
    End Sub
    Private Sub frmRemoveIndicator_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Owned by the MDI parent, with the background taken from the current theme.
        Owner = My.Forms.MDIParent
        BackColor = FormBackColorAsPerTheme

    End Sub
End Class
