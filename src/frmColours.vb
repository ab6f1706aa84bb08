''' <summary>
''' Edits a chart colour scheme and previews each change live on the active chart window. Each
''' colour button shows ColorDialog1 starting from its swatch's current colour and stores the pick
''' back in the swatch. It then pushes the colour into the active frmShowChart's chart control and
''' into that window's cached colour fields. Save turns all eleven swatches into OLE colour integers
''' and writes them with SaveColourScheme to "&lt;name&gt;.cs" in an "mccs" folder under the system
''' directory. Callers must set EditMode before the form loads. In edit mode Save becomes Update,
''' the name cannot be changed, and the swatches start from the active chart's colours. Every
''' handler needs the active MDI child to be a frmShowChart.
''' </summary>
Public Class frmColours
    Public OriginalScheme As String = ""
    Public EditMode As Boolean = False
    ''' <summary>
    ''' Set only by Cancel, so code that reads it after the form closes can tell a cancel from a
    ''' save, because the save path closes without touching it.
    ''' </summary>
    Public CancelButtonclicked As Boolean = False

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        CancelButtonclicked = True
        Me.Close()
        ' Lets pending window messages run right after the close, before control returns to the
        ' caller.
        Application.DoEvents()
    End Sub

    Private Sub frmColours_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Owning the form to the MDI parent keeps it above the main window while it is open.
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        'set default colour 
        pctUpColour.BackColor = Color.White
        pctDownColour.BackColor = Color.Black
        pctBarUpColour.BackColor = Color.Black
        pctBarDownColour.BackColor = Color.Black
        pctLineColour.BackColor = Color.Black
        pctBackgroundColour.BackColor = Color.White
        pctForegroundColour.BackColor = Color.Black
        pctGridColour.BackColor = Color.LightGray
        pctCandleWickColour.BackColor = Color.Black
        pctVolumeColour.BackColor = Color.LightGray
        pctHorizontalSeparatorColour.BackColor = Color.Black

        ' Edit mode reopens an existing scheme, so the name is locked because it selects the file.
        If EditMode Then
            cmdSave.Text = "Update"
            Dim CurrentForm As frmShowChart

            txtName.ReadOnly = True
            ' GetSystemDirectory fills this MAX_PATH-sized buffer, giving a path such as
            ' "<systemdir>\mccs\Dark.cs" for the name "Dark".
            Dim ThisForm As New System.Text.StringBuilder(MAX_PATH)
            Dim MCIsPath As String

            GetSystemDirectory(ThisForm, MAX_PATH)
            MCIsPath = ThisForm.ToString & "\mccs\" & txtName.Text & ".cs"

            LoadColourScheme(MCIsPath)

            ' CType throws if the active child is not a frmShowChart. If no child is active, the
            ' result is Nothing and the member reads below fail.
            CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)

            ' The swatches are filled from the chart's current cached colours after the scheme
            ' file has been loaded.
            pctUpColour.BackColor = CurrentForm.cCandleUpColour
            pctDownColour.BackColor = CurrentForm.cCandleDownColour
            pctCandleWickColour.BackColor = CurrentForm.cCandleWickColour
            pctVolumeColour.BackColor = CurrentForm.cVolumeColour
            pctForegroundColour.BackColor = CurrentForm.cForegroundColour
            pctBackgroundColour.BackColor = CurrentForm.cBackgroundColour
            pctGridColour.BackColor = CurrentForm.cGridColour
            pctHorizontalSeparatorColour.BackColor = CurrentForm.cHorizontalSeparatorColour
            pctLineColour.BackColor = CurrentForm.cLineColour
            pctBarUpColour.BackColor = CurrentForm.cBarUpColour
            pctBarDownColour.BackColor = CurrentForm.cBarDownColour
        End If
    End Sub

    Private Sub btnColour1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColour1.Click
        Dim CurrentForm As frmShowChart

        ' ShowDialog's result is ignored. On Cancel the dialog's Color still holds the seeded
        ' swatch colour, so the swatch and chart keep their colour.
        ColorDialog1.Color = pctUpColour.BackColor
        ColorDialog1.ShowDialog()
        pctUpColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)

        ' UpColor is set for every display type, but the cached field depends on the type: 500
        ' stores it in cBarUpColour, any other type in cCandleUpColour.
        With CurrentForm.VelriVia
            .UpColor = pctUpColour.BackColor
            If CurrentForm.ChartDisplayType = 500 Then
                CurrentForm.cBarUpColour = pctUpColour.BackColor
            Else
                CurrentForm.cCandleUpColour = pctUpColour.BackColor
            End If
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctDownColour.BackColor
        ColorDialog1.ShowDialog()
        pctDownColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)

        With CurrentForm.VelriVia
            ' A line chart's series key is the symbol plus one trailing space; for "ABC" the key
            ' is "ABC ". The colour is passed as an OLE integer.
            If CurrentForm.ChartDisplayType = 502 Then '502=Line
                .set_SeriesColor(CurrentForm.sSymbol & " ", ColorTranslator.ToOle(pctDownColour.BackColor))
                CurrentForm.cLineColour = pctDownColour.BackColor
            Else
                ' For non-line charts DownColor goes to the control, and the cache field is chosen
                ' the same way as for the up colour.
                .DownColor = pctDownColour.BackColor
                If CurrentForm.ChartDisplayType = 500 Then
                    CurrentForm.cBarDownColour = pctDownColour.BackColor
                Else
                    CurrentForm.cCandleDownColour = pctDownColour.BackColor
                End If
            End If
        End With
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctBackgroundColour.BackColor
        ColorDialog1.ShowDialog()
        pctBackgroundColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
        With CurrentForm.VelriVia
            ' The background gradient always runs from the chosen colour at the top to white at
            ' the bottom.
            .BackGradientTop = pctBackgroundColour.BackColor
            .BackGradientBottom = Color.White
            .ChartBackColor = pctBackgroundColour.BackColor

            CurrentForm.cBackgroundColour = pctBackgroundColour.BackColor
        End With
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctGridColour.BackColor
        ColorDialog1.ShowDialog()
        pctGridColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
        With CurrentForm.VelriVia
            .Gridcolor = pctGridColour.BackColor
            CurrentForm.cGridColour = pctGridColour.BackColor
        End With
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetToDefault.Click
        Dim i_Answer As Integer

        ' Only a Yes answer resets anything; No falls out of the Select with no change.
        i_Answer = MsgBox(" Do you want to Reset to Default Colours ?     ", vbQuestion + vbYesNo, "VelriVia®")
        Select Case i_Answer
            Case vbYes
                Dim CurrentForm As frmShowChart

                ' The order matters: the swatches are restored first, then the default chart
                ' colours are set and applied to the chart. The chart's FileMCI5 file is removed
                ' if present, and finally UpdateChartColours runs.
                Call frmColours_Load(Nothing, Nothing)
                Call SetDefaultChartColours()
                CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
                Call CurrentForm.SetChartColors()
                If My.Computer.FileSystem.FileExists(CurrentForm.FileMCI5) = True Then
                    My.Computer.FileSystem.DeleteFile(CurrentForm.FileMCI5)
                End If
                CurrentForm.UpdateChartColours()
        End Select
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctForegroundColour.BackColor
        ColorDialog1.ShowDialog()
        pctForegroundColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
        With CurrentForm.VelriVia
            ' The foreground colour goes to the control directly and to the window's cache.
            .ChartForeColor = pctForegroundColour.BackColor
            CurrentForm.cForegroundColour = pctForegroundColour.BackColor
        End With
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctCandleWickColour.BackColor
        ColorDialog1.ShowDialog()
        pctCandleWickColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
        With CurrentForm.VelriVia
            ' The wick colour is applied to the series keyed by the symbol plus ".close".
            .set_SeriesColor(CurrentForm.sSymbol & ".close", ColorTranslator.ToOle(pctCandleWickColour.BackColor))
            CurrentForm.cCandleWickColour = pctCandleWickColour.BackColor
        End With
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctHorizontalSeparatorColour.BackColor
        ColorDialog1.ShowDialog()
        pctHorizontalSeparatorColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
        With CurrentForm.VelriVia
            ' Applied to the control's horizontal separators and cached on the chart window.
            .HorizontalSeparatorColor = pctHorizontalSeparatorColour.BackColor
            CurrentForm.cHorizontalSeparatorColour = pctHorizontalSeparatorColour.BackColor
        End With
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim CurrentForm As frmShowChart
        ColorDialog1.Color = pctVolumeColour.BackColor
        ColorDialog1.ShowDialog()
        pctVolumeColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)

        With CurrentForm.VelriVia
            ' The volume colour is applied to the series keyed by the symbol plus ".volume".
            .set_SeriesColor(CurrentForm.sSymbol & ".volume", ColorTranslator.ToOle(pctVolumeColour.BackColor))
            CurrentForm.cVolumeColour = pctVolumeColour.BackColor
        End With
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The name is checked as typed, while the file path below uses the trimmed name.
        If txtName.Text = "" Then
            MsgBox(" Scheme Name Required     ", MsgBoxStyle.Exclamation, "VelriVia®")
            txtName.Focus()
            Exit Sub
        End If

        Dim NewScheme As String
        Dim MCIsPath As String
        Dim ThisForm As New System.Text.StringBuilder(MAX_PATH)

        Dim colUp As Integer
        Dim colBarUp As Integer
        Dim colBarDown As Integer
        Dim colDown As Integer
        Dim colLine As Integer
        Dim candleWickColour As Integer
        Dim VolumeColour As Integer
        Dim ForegroundColour As Integer
        Dim BackgroundColour As Integer
        Dim GridColour As Integer
        Dim HorizontalSeparatorColour As Integer


        GetSystemDirectory(ThisForm, MAX_PATH)
        MCIsPath = ThisForm.ToString & "\mccs"

        ' The scheme folder is created on the first save.
        If My.Computer.FileSystem.DirectoryExists(MCIsPath) = False Then
            My.Computer.FileSystem.CreateDirectory(MCIsPath)
        End If
        Application.DoEvents()

        NewScheme = MCIsPath & "\" & Trim(txtName.Text) & ".cs"

        ' The overwrite prompt appears only for new schemes. In edit mode the existing file is
        ' rewritten without asking, and answering Yes here falls through to the save.
        If EditMode = False Then
            If My.Computer.FileSystem.FileExists(NewScheme) Then
                Select Case MsgBox(" Colour Scheme Already Exists." & vbNewLine & vbNewLine & " Do you want to Overwrite it ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®")
                    Case vbYes
                    Case vbNo
                        txtName.Focus()
                        Exit Sub
                End Select
            End If
        End If

        ' ToOle gives the OLE colour integer with red in the low byte, so pure red (255,0,0)
        ' becomes 255 and white becomes 16777215.
        colUp = ColorTranslator.ToOle(pctUpColour.BackColor)
        colDown = ColorTranslator.ToOle(pctDownColour.BackColor)
        candleWickColour = ColorTranslator.ToOle(pctCandleWickColour.BackColor)
        VolumeColour = ColorTranslator.ToOle(pctVolumeColour.BackColor)
        ForegroundColour = ColorTranslator.ToOle(pctForegroundColour.BackColor)
        BackgroundColour = ColorTranslator.ToOle(pctBackgroundColour.BackColor)
        GridColour = ColorTranslator.ToOle(pctGridColour.BackColor)
        HorizontalSeparatorColour = ColorTranslator.ToOle(pctHorizontalSeparatorColour.BackColor)
        colBarUp = ColorTranslator.ToOle(pctBarUpColour.BackColor)
        colBarDown = ColorTranslator.ToOle(pctBarDownColour.BackColor)
        colLine = ColorTranslator.ToOle(pctLineColour.BackColor)

        Application.DoEvents()
        ' The argument order (up, down, wick, volume, fore, back, grid, separator, bar up, bar
        ' down, line) must stay in step with SaveColourScheme's parameters.
        SaveColourScheme(NewScheme, colUp, colDown, candleWickColour, VolumeColour, ForegroundColour, BackgroundColour, GridColour, HorizontalSeparatorColour, colBarUp, colBarDown, colLine)
        Application.DoEvents()

        ' A newly created scheme is made the current scheme by its trimmed name; an update leaves
        ' the current selection as it is.
        If Not EditMode Then
            SetColorScheme(Trim(txtName.Text))
        End If

        Me.Close()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctLineColour.BackColor
        ColorDialog1.ShowDialog()
        pctLineColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)

        With CurrentForm.VelriVia
            ' The line colour reaches the chart series only when display type 502 is showing, but
            ' the cached cLineColour is always updated so it can be used later.
            If CurrentForm.ChartDisplayType = 502 Then
                .set_SeriesColor(CurrentForm.sSymbol & " ", ColorTranslator.ToOle(pctLineColour.BackColor))
            End If
            CurrentForm.cLineColour = pctLineColour.BackColor
        End With
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctBarUpColour.BackColor
        ColorDialog1.ShowDialog()
        pctBarUpColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)

        With CurrentForm.VelriVia
            ' The bar up colour is pushed to the control's UpColor only for display type 500,
            ' while cBarUpColour is always cached.
            If CurrentForm.ChartDisplayType = 500 Then
                .UpColor = pctBarUpColour.BackColor
            End If
            CurrentForm.cBarUpColour = pctBarUpColour.BackColor
        End With
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim CurrentForm As frmShowChart

        ColorDialog1.Color = pctBarDownColour.BackColor
        ColorDialog1.ShowDialog()
        pctBarDownColour.BackColor = ColorDialog1.Color

        CurrentForm = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)

        With CurrentForm.VelriVia
            ' The bar down colour is applied to the control only for display type 500, and
            ' cBarDownColour is cached for every display type.
            If CurrentForm.ChartDisplayType = 500 Then
                .DownColor = pctBarDownColour.BackColor
            End If
            CurrentForm.cBarDownColour = pctBarDownColour.BackColor
        End With
    End Sub

End Class
