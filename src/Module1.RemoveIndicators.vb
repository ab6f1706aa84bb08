' Removes technical indicators from the chart in the active MDI child, keeps that child's saved
' indicator list in step, and places a static text label on the chart. RemoveIndicaor maps an
' indicator name to the one or more series it drew and deletes them. It then refreshes the data
' window and rewrites the list file without the rows whose decrypted first field matches the name.
' RemoveAllIndicators reads that list into memory and calls RemoveIndicaor once per row, so the
' file shrinks while it is being walked. All three subs return at once when there is no active MDI
' child.
Partial Module Module1

    ''' <summary>
    ''' Takes a display name in the form stored in the list. Multi-series indicators are matched by
    ''' prefix, and INDName is then rewritten to the base name. That base name picks the Select Case
    ''' branch and is what the list rows are compared against.
    ''' </summary>
    Public Sub RemoveIndicaor(ByVal INDName As String)
        Dim MDIChildForm As frmShowChart

        MDIChildForm = CType(MDIParent.ActiveMdiChild, frmShowChart)
        ' With no active child, nothing is removed and the list file is left untouched.
        If MDIChildForm Is Nothing Then Exit Sub

        With MDIChildForm.VelriVia
            ' Keeps the caller's original name, because INDName may be overwritten below.
            ' Single-series removals use this copy.
            Dim SeriesName As Object = INDName
            ' Mid(INDName, 1, Len(p)) = p is a prefix test; a shorter INDName comes back whole
            ' from Mid and so never matches. Linear regression and MA- series are removed under
            ' their full name, and INDName is left unchanged.
            If Mid(INDName, 1, Len("Linear Regression")) = "Linear Regression" Then
                .RemoveSeries(CStr(SeriesName))
            End If
            If Mid(INDName, 1, Len("MA-")) = "MA-" Then
                .RemoveSeries(CStr(SeriesName))
            End If
            ' The length check makes this an exact match. "Aroon Oscillator" has 16 characters,
            ' not 5, so it skips this block and is handled by the Select Case instead.
            If Len(INDName) = Len("Aroon") Then
                If Mid(INDName, 1, Len("Aroon")) = "Aroon" Then
                    .RemoveSeries("Aroon")
                    .RemoveSeries("Aroon down")
                    INDName = "Aroon"
                End If
            End If
            ' Each band-style block removes the base series and its companion series, then
            ' collapses INDName to the base name. Any name beginning with "Bollinger Bands"
            ' becomes exactly "Bollinger Bands", so the list-row match below uses the base name.
            If Mid(INDName, 1, Len("Bollinger Bands")) = "Bollinger Bands" Then
                .RemoveSeries("Bollinger Bands")
                .RemoveSeries("Bollinger Bands TOP")
                .RemoveSeries("Bollinger Bands BOTTOM")
                INDName = "Bollinger Bands"
            End If
            If Mid(INDName, 1, Len("Directional Movement System")) = "Directional Movement System" Then
                .RemoveSeries("Directional Movement System")
                .RemoveSeries("Directional Movement System DI+")
                .RemoveSeries("Directional Movement System DI-")
                INDName = "Directional Movement System"
            End If
            If Mid(INDName, 1, Len("Fractal Chaos Bands")) = "Fractal Chaos Bands" Then
                .RemoveSeries("Fractal Chaos Bands")
                .RemoveSeries("Fractal Chaos Bands HIGH")
                INDName = "Fractal Chaos Bands"
            End If
            If Mid(INDName, 1, Len("High Low Bands")) = "High Low Bands" Then
                .RemoveSeries("High Low Bands")
                .RemoveSeries("High Low Bands TOP")
                .RemoveSeries("High Low Bands BOTTOM")
                INDName = "High Low Bands"
            End If
            ' This is also an exact match, so "MACD Histogram" (14 characters) falls through to
            ' the next block, which removes the histogram and its signal instead.
            If Len(INDName) = Len("MACD") Then
                If Mid(INDName, 1, Len("MACD")) = "MACD" Then
                    .RemoveSeries("MACD")
                    .RemoveSeries("MACD Signal")
                    INDName = "MACD"
                End If
            End If
            If Mid(INDName, 1, Len("MACD Histogram")) = "MACD Histogram" Then
                .RemoveSeries("MACD Histogram")
                .RemoveSeries("MACD Histogram Signal")
                INDName = "MACD Histogram"
            End If
            If Mid(INDName, 1, Len("Moving Average Envelope")) = "Moving Average Envelope" Then
                .RemoveSeries("Moving Average Envelope")
                .RemoveSeries("Moving Average Envelope TOP")
                .RemoveSeries("Moving Average Envelope BOTTOM")
                INDName = "Moving Average Envelope"
            End If
            If Mid(INDName, 1, Len("Price Oscillator")) = "Price Oscillator" Then
                .RemoveSeries("Price Oscillator")
                .RemoveSeries("Price Oscillator Signal")
                INDName = "Price Oscillator"
            End If
            If Mid(INDName, 1, Len("Prime Numbers Bands")) = "Prime Numbers Bands" Then
                .RemoveSeries("Prime Numbers Bands")
                .RemoveSeries("Prime Numbers Bands TOP")
                .RemoveSeries("Prime Numbers Bands BOTTOM")
                INDName = "Prime Numbers Bands"
            End If
            If Mid(INDName, 1, Len("Stochastic Momentum Index")) = "Stochastic Momentum Index" Then
                .RemoveSeries("Stochastic Momentum Index")
                .RemoveSeries("Stochastic Momentum Index %K")
                INDName = "Stochastic Momentum Index"
            End If
            If Mid(INDName, 1, Len("Stochastic Oscillator")) = "Stochastic Oscillator" Then
                .RemoveSeries("Stochastic Oscillator")
                .RemoveSeries("Stochastic Oscillator %K")
                INDName = "Stochastic Oscillator"
            End If

            ' Single-series indicators are removed by the caller's original name. A name matched
            ' neither here nor above removes nothing from the chart but still goes through the
            ' list rewrite below. After its prefix block INDName equals "Fractal Chaos Bands", so
            ' that case also removes SeriesName.
            Select Case INDName
                Case Is = "Accumulation Swing Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Aroon Oscillator"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Average True Range"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Chaikin Money Flow"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Chaikin Volatility Oscillator"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Chande Momentum Oscillator"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Commodity Channel Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Comparative Relative Strength"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Detrended Price Oscillator" 'DPO
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Ease of Movement" 'EMV
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Fractal Chaos Bands"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "High Minus Low"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Historical Volatility Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Mass Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Median Price"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Momentum Oscillator"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Money Flow Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Negative Volume Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "On Balance Volume"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Parabolic SAR"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Performance Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Positive Volume Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Price Volume Trend"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Price Rate of Change (ROC)"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Prime Numbers Oscillator"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Rainbow Oscillator"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Relative Strength Index (RSI)"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Standard Deviations"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Swing Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Trade Volume Index"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "TRIX"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Typical Price"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Ultimate Oscillator"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Vertical Horizontal Filter"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "VIDYA Moving Average" 'VMA
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Volume Oscillator"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Volume Rate of Change (ROC)" 'VROC
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Weighted Close"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "Welles Wilder`s Smoothing" 'WWS
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "William`s %R"
                    .RemoveSeries(CStr(SeriesName))
                Case Is = "William`s Accumulation/Distribution"
                    .RemoveSeries(CStr(SeriesName))
            End Select
            ' Lets pending window messages run so the chart can repaint before the data window is
            ' refreshed.
            My.Application.DoEvents()
        End With
        ' The data window labels are cleared and refilled from the child, so they stop showing
        ' values for the removed series.
        frmDataWindow.ResetAllLabels()
        MDIChildForm.UpdateDataInWindow()

        My.Application.DoEvents()


        ' Used only to decrypt the first field of each row; the rows written back keep their
        ' encrypted text.
        Dim decr As New Simple3Des("147852")
        Dim dp00 As String = ""
        Dim dp01 As String = ""
        Dim dp02 As String = ""
        Dim dp03 As String = ""
        Dim dp04 As String = ""
        Dim dp05 As String = ""
        Dim dp06 As String = ""
        Dim dp07 As String = ""
        Dim dp08 As String = ""
        Dim dp09 As String = ""

        ' Without a list file the chart change stands and there is nothing to rewrite.
        If My.Computer.FileSystem.FileExists(MDIChildForm.FileMCI2) = False Then Exit Sub
        Using MyReader As Microsoft.VisualBasic.FileIO.TextFieldParser = New Microsoft.VisualBasic.FileIO.TextFieldParser(MDIChildForm.FileMCI2)
            Dim currentRow As String()
            Dim currentField As String
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")

            While Not MyReader.EndOfData
                currentRow = MyReader.ReadFields()
                ' CF counts fields from 1. Only the first ten fields are kept, and any further
                ' ones are dropped from the rewritten row.
                Dim CF As Integer = 1
                For Each currentField In currentRow
                    Select Case CF
                        Case 1
                            dp00 = ""
                            dp00 = currentField
                        Case 2
                            dp01 = ""
                            dp01 = currentField
                        Case 3
                            dp02 = ""
                            dp02 = currentField
                        Case 4
                            dp03 = ""
                            dp03 = currentField
                        Case 5
                            dp04 = ""
                            dp04 = currentField
                        Case 6
                            dp05 = ""
                            dp05 = currentField
                        Case 7
                            dp06 = ""
                            dp06 = currentField
                        Case 8
                            dp07 = ""
                            dp07 = currentField
                        Case 9
                            dp08 = ""
                            dp08 = currentField
                        Case 10
                            dp09 = ""
                            dp09 = currentField
                    End Select
                    CF = CF + 1
                Next

                ' The first field holds the encrypted indicator name. A row whose decrypted name
                ' equals INDName is skipped, which drops it from the list; every other row is
                ' appended to the temp file as read. For band indicators INDName is the base name
                ' here, so a row is dropped only if it holds that base name.
                If AddCommaAndLF(decr.DecryptData(dp00)) = INDName Then
                Else
                    Dim WriteMCI As System.IO.StreamWriter
                    ' Opened in append mode and closed again for each row, so kept rows build up
                    ' in file order.
                    WriteMCI = My.Computer.FileSystem.OpenTextFileWriter(My.Computer.FileSystem.SpecialDirectories.Temp & "\MCItemp.dat", True)
                    WriteMCI.WriteLine(dp00 & "," & dp01 & "," & dp02 & "," & dp03 & "," & dp04 & "," & dp05 & "," & dp06 & "," & dp07 & "," & dp08 & "," & dp09)
                    WriteMCI.Close()
                    My.Application.DoEvents()
                End If
            End While
        End Using
        ' If no row was kept, the temp file was never created and the saved list is deleted.
        Try
            ' CopyFile overwrites the old list, so the old list stays in place if the copy fails.
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\MCItemp.dat") = True Then
                My.Computer.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\MCItemp.dat", MDIChildForm.FileMCI2, True)
            ElseIf My.Computer.FileSystem.FileExists(MDIChildForm.FileMCI2) = True Then
                My.Computer.FileSystem.DeleteFile(MDIChildForm.FileMCI2)
            End If
        Finally
            ' Deleting the temp file on every path keeps the next call's appends from mixing with
            ' these rows.
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\MCItemp.dat") = True Then My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\MCItemp.dat")
        End Try
    End Sub

    ''' <summary>
    ''' Clears every indicator listed in the active child's list file by running RemoveIndicaor for
    ''' each row. ResetAllINDPara runs before the list is read.
    ''' </summary>
    Public Sub RemoveAllIndicators()
        Dim MDIChildForm As frmShowChart

        MDIChildForm = CType(MDIParent.ActiveMdiChild, frmShowChart)
        If MDIChildForm Is Nothing Then Exit Sub

        My.Application.DoEvents()
        ' The wait cursor is set back to default on both the early exit and the normal end.
        MDIChildForm.Cursor = Cursors.WaitCursor

        ResetAllINDPara()

        Dim decr As New Simple3Des("147852")
        Dim dp00 As String = ""
        Dim dp01 As String = ""
        Dim dp02 As String = ""
        Dim dp03 As String = ""
        Dim dp04 As String = ""
        Dim dp05 As String = ""
        Dim dp06 As String = ""
        Dim dp07 As String = ""
        Dim dp08 As String = ""
        Dim dp09 As String = ""

        If My.Computer.FileSystem.FileExists(MDIChildForm.FileMCI2) = False Then
            MDIChildForm.Cursor = Cursors.Default
            Exit Sub
        End If
        My.Application.DoEvents()
        ' The whole file is read into a string first because each RemoveIndicaor call rewrites or
        ' deletes FileMCI2. Parsing the in-memory copy keeps every original row in the loop.
        Using MyReader As Microsoft.VisualBasic.FileIO.TextFieldParser = New Microsoft.VisualBasic.FileIO.TextFieldParser(New System.IO.StringReader(My.Computer.FileSystem.ReadAllText(MDIChildForm.FileMCI2)))
            Dim currentRow As String()
            Dim currentField As String
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            While Not MyReader.EndOfData
                ' A malformed line raises MalformedLineException and is skipped, and the remaining
                ' rows still run.
                Try
                    currentRow = MyReader.ReadFields()
                    Dim CF As Integer = 1
                    For Each currentField In currentRow
                        ' Unlike in RemoveIndicaor, every field is decrypted here, though only
                        ' dp00, the name, is used.
                        currentField = AddCommaAndLF(decr.DecryptData(currentField))
                        Select Case CF
                            Case 1
                                dp00 = ""
                                dp00 = currentField
                            Case 2
                                dp01 = ""
                                dp01 = currentField
                            Case 3
                                dp02 = ""
                                dp02 = currentField
                            Case 4
                                dp03 = ""
                                dp03 = currentField
                            Case 5
                                dp04 = ""
                                dp04 = currentField
                            Case 6
                                dp05 = ""
                                dp05 = currentField
                            Case 7
                                dp06 = ""
                                dp06 = currentField
                            Case 8
                                dp07 = ""
                                dp07 = currentField
                            Case 9
                                dp08 = ""
                                dp08 = currentField
                            Case 10
                                dp09 = ""
                                dp09 = currentField
                        End Select
                        CF = CF + 1
                    Next
                    My.Application.DoEvents()
                    ' Passes the decrypted name, the same form RemoveIndicaor compares list rows
                    ' against, so this row is also dropped from the list file.
                    RemoveIndicaor(dp00)
                    My.Application.DoEvents()
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            End While
        End Using
        MDIChildForm.Cursor = Cursors.Default
        My.Application.DoEvents()
    End Sub

    Public Sub CopyRight()
        Dim MDIChildForm As frmShowChart
        MDIChildForm = CType(MDIParent.ActiveMdiChild, frmShowChart)
        If MDIChildForm Is Nothing Then Exit Sub

        With MDIChildForm.VelriVia
            Dim WhichPanel As Long = 0
            ' Places the text 312 pixels in from the right edge of the control.
            Dim x As Single = .Width - 312
            ' Converts the symbol's lowest visible low into a pixel row on the panel that holds
            ' its close series, then moves 5 pixels up. The text therefore sits just above the
            ' lowest visible bar.
            Dim y As Single = .GetYPixel(.GetPanelBySeriesName(MDIChildForm.sSymbol & ".close"), .GetVisibleMinValue(MDIChildForm.sSymbol & ".low")) - 5
            ' ToOle gives the colour as an OLE integer, converted to UInt32 for the call, and CInt
            ' rounds both coordinates to Integer.
            .AddStaticText(WhichPanel, "© VelriVia® - www.qualelia.com", "Copyright", CType(System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Black), System.UInt32), False, CInt(x), CInt(y))
        End With
    End Sub

End Module
