<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts form1 as the program does, drives it through its controls and reads what it
''' shows, writes and prints. Every test ends with its forms closed and the unit back on PSI.
''' </summary>
Public Class CalculatorTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit calls Dispose after every test. The open forms are copied into an ArrayList first
    ''' because disposing a form removes it from Application.OpenForms while the loop is still
    ''' walking it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In New ArrayList(Application.OpenForms)
            f.Dispose()
        Next
        ' Each form's Load applies the unit saved under this key, so it is reset to PSI here.
        ' Otherwise a test that switched to metric would make every later StartForm open in
        ' metric. Tests run one at a time because of the assembly attribute.
        Microsoft.Win32.Registry.SetValue(UnitKey, "PSI", "PSI")
    End Sub

    <Fact>
    Public Sub Calculate_AngleBody_FillsAllTenResults()
        Dim f = StartForm()

        ' An empty list means Calculate showed no message box.
        Assert.Empty(Calculate(f, "175", "150", "200"))

        ' Values come in screen order: static then residual for each of settings A to E.
        Assert.Equal(New String() {"54.00", "37.55", "83.00", "51.11", "105.50", "67.49", "133.00", "90.66", "160.00", "109.72"}, Results(f))
        Assert.True(f.btnPrint.Visible)
    End Sub

    <Fact>
    Public Sub PrintResult_PreviewsTheReport_AndItsPrintButtonWritesItToThePrinter()
        Dim f = StartForm()
        Calculate(f, "175", "150", "200")
        f.tbProjectName.Text = "Tower Two"
        f.btnPrint.PerformClick()

        ' The print button opens the preview form, and Single also checks that exactly one preview
        ' form is open.
        Dim preview = Application.OpenForms.OfType(Of frmPrintDialog).Single()
        Assert.True(preview.Visible)
        Assert.NotNull(preview.PrintPreviewControl1.Document)

        ' The test expects the default printer to write its output as a new file in the PDF folder
        ' under HOME.
        Dim folder = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        IO.Directory.CreateDirectory(folder)
        ' Files already in the folder are recorded so that only a file created by this print is
        ' picked up below.
        Dim before = IO.Directory.GetFiles(folder)
        preview.btnPrint.PerformClick()
        Dim printed As String = Nothing
        ' Checks up to 60 times at 500 ms intervals, about 30 seconds in all, before the NotNull
        ' assertion fails.
        For i = 1 To 60
            printed = IO.Directory.GetFiles(folder).Except(before).FirstOrDefault()
            If printed IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(printed)
        ' The extra second gives the printer time to finish writing the file before pdftotext
        ' reads it.
        Threading.Thread.Sleep(1000)
        ' The -layout option keeps columns together, so a setting letter and its two values end up
        ' on one line for the regexes below. The "-" argument sends the text to standard output.
        Dim pdftotext = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & printed & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = pdftotext.StandardOutput.ReadToEnd()

        Assert.Contains("Tower Two", text)
        Assert.Matches("A\s+54\.00\s+37\.55", text)
        Assert.Matches("E\s+160\.00\s+109\.72", text)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(2)>
    Public Sub Calculate_FlowsBetweenTableFlows_MeetTheirNeighbours(ByVal body As Integer)
        Dim f = StartForm()
        ' The lambda runs one calculation at the given flow and keeps only the odd entries, which
        ' are the residual results for A to E. Val turns each into a number.
        Dim residuals = Function(flow As String)
                            Calculate(f, "210", "200", flow, body)
                            Return Results(f).Where(Function(r, i) i Mod 2 = 1).Select(Function(r) Val(r)).ToArray()
                        End Function
        ' 450/451 and 499/500 sit on either side of a step between flow tables. Residuals on the
        ' two sides must stay within 0.5 PSI of each other.
        Dim at450 = residuals("450"), at451 = residuals("451"), at499 = residuals("499"), at500 = residuals("500")

        For i = 0 To 4
            Assert.InRange(at451(i), at450(i) - 0.5, at450(i) + 0.5)
            Assert.InRange(at499(i), at500(i) - 0.5, at500(i) + 0.5)
        Next
    End Sub

    <Fact>
    Public Sub UnitChoice_RelabelsBlanksAndIsRememberedForTheNextStart()
        Dim f = StartForm()
        Calculate(f, "175", "150", "200")

        f.btnMetric.PerformClick()

        Assert.Equal("Static Inlet Pressure (BARS) *", f.lblSIP.Text)
        Assert.Equal("Flow Rate (LPM) *", f.lblFlowRate.Text)
        Assert.Equal("Residual Outlet Pressure(BARS)", f.lblROP.Text)
        ' Changing the unit blanks every result and hides Print, just as an edit does.
        Assert.All(Results(f), Sub(r) Assert.Equal("", r))
        Assert.False(f.btnPrint.Visible)
        ' A fresh form reads the unit saved by the click, which shows the choice outlives the
        ' form.
        Assert.True(StartForm().btnMetric.Checked)

        f.btnEnglish.PerformClick()

        Assert.Equal("Flow Rate (GPM) *", f.lblFlowRate.Text)
        Assert.True(StartForm().btnEnglish.Checked)
    End Sub

    <Fact>
    Public Sub Calculate_Metric_ConvertsInputsAndShowsBars()
        Dim f = StartForm()
        f.btnMetric.PerformClick()

        Assert.Empty(Calculate(f, "12", "10", "757"))

        ' 12 bar is 174.045 PSI: (174.045 - 150) * 15 / 50 + 46.5 = 53.714 PSI = 3.703 bar.
        Assert.Equal("3.703", f.lblSOPA.Text)
        ' In metric, every result is shown with exactly three decimals.
        Assert.All(Results(f), Sub(r) Assert.Matches("^\d*\.\d{3}$", r))

        ' 10.3421 bar and 378.54 LPM lie just below 150 PSI and 100 GPM.
        Calculate(f, "10.3421", "7", "378.54")
        ' No result may equal ".000", which is how a zero appears under the format matched above.
        Assert.DoesNotContain(".000", Results(f))
    End Sub

    <Theory>
    <InlineData(False, "50", "150", "200", "SIP Value must be between 100 and 400 PSI")>
    <InlineData(False, "200", "50", "200", "RIP Value must be between 100 and 400 PSI")>
    <InlineData(False, "200", "150", "40", "Flow Rate Value must be between 50 and 500 GPM")>
    <InlineData(True, "5", "8", "757", "SIP Value must be between 6.8948 and 27.579 BARS")>
    <InlineData(True, "12", "5", "757", "RIP Value must be between 6.8948 and 27.579 BARS")>
    <InlineData(True, "12", "10", "100", "Flow Rate Value must be between 190 and 1892 LPM")>
    <InlineData(False, "50", "50", "200", "There are multiple input errors." & vbCr & "Verify correct input data." & vbCr & "Mouse over each input for help with data input")>
    <InlineData(False, "200", "200", "200", "RIP Value must be less than the SIP value")>
    Public Sub Calculate_BadInput_ShowsItsMessageAndNoResults(ByVal metric As Boolean, ByVal sip As String, ByVal rip As String, ByVal flow As String, ByVal message As String)
        Dim f = StartForm()
        If metric Then f.btnMetric.PerformClick()

        ' The whole message list is compared, so any second message box fails the case. When SIP
        ' and RIP are both out of range, the single combined message replaces the two separate
        ' ones.
        Assert.Equal(New String() {message}, Calculate(f, sip, rip, flow).ToArray())

        Assert.All(Results(f), Sub(r) Assert.Equal("", r))
        Assert.False(f.btnPrint.Visible)
    End Sub

    <Fact>
    Public Sub Calculate_CommaWarnsButCalculates_AndAnEmptyFlowIsNotFlagged()
        Dim f = StartForm()

        ' A comma in the text raises a warning, but the calculation still runs. Setting A's static
        ' result matches the one for "175".
        Assert.Equal(New String() {"Use a period to designate decimal numbers. Commas will generate incorrect values."}, Calculate(f, "175,9", "150", "200").ToArray())
        Assert.Equal("54.00", f.lblSOPA.Text)

        ' An empty flow produces no message, and setting A's static result is again 54.00.
        Assert.Empty(Calculate(f, "175", "150", ""))
        Assert.Equal("54.00", f.lblSOPA.Text)
    End Sub

    <Fact>
    Public Sub Calculate_AboveTheNfpaLimit_MarksTheSettingAndWarnsOnce()
        Dim f = StartForm()

        ' Single shows the limit warning appears once, even though setting E is over the limit for
        ' both of its results.
        Dim messages = Calculate(f, "300", "200", "200")

        Assert.Equal("OUTLET PRESSURES GREATER THAN 175 PSI DO NOT COMPLY " & vbCrLf & "WITH NFPA STANDARDS FOR SPRINKLER AND STANDPIPE SYSTEMS.", messages.Single())
        Assert.Equal("171.00", f.lblSOPD.Text)
        Assert.Equal("Not Available per NFPA", f.lblSOPE.Text)
        Assert.Equal("Not Available per NFPA", f.lblROPE.Text)
        ' Settings over the limit are written out as text and drawn in red. Setting D's 171.00 is
        ' below 175 and is still shown.
        Assert.Equal(Drawing.Color.Red, f.lblSOPE.ForeColor)
    End Sub

    <Fact>
    Public Sub Calculate_HighFlowsWithLowResidualPressure_AreNotAvailable()
        Dim f = StartForm()

        ' With a residual inlet of 140, flows of 375 and 450 leave all ten results unavailable.
        Calculate(f, "250", "140", "375")
        Assert.All(Results(f), Sub(r) Assert.Equal("NOT AVAILABLE", r))

        Calculate(f, "250", "140", "450")
        Assert.All(Results(f), Sub(r) Assert.Equal("NOT AVAILABLE", r))

        ' Raising the residual inlet to 175 at the same flow leaves only A to C unavailable. D and
        ' E get values.
        Calculate(f, "250", "175", "450")
        Assert.All(Results(f).Take(6), Sub(r) Assert.Equal("NOT AVAILABLE", r))
        Assert.Equal("156.00", f.lblSOPD.Text)
        Assert.NotEqual("NOT AVAILABLE", f.lblROPE.Text)
    End Sub

    <Fact>
    Public Sub CsvLog_AsksForAFile_AndEachCalculateAppendsARow()
        ' A GUID file name in the temp folder means the log file does not exist yet.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        Dim f = StartForm()

        ' Ticking the box opens a file dialog, and Answering types the path and presses Open.
        Answering(Sub() f.cbCSV.Checked = True, path)
        Assert.Equal(path, f.tbLogFile.Text)
        Calculate(f, "175", "150", "200")
        f.tbProjectName.Text = "Tower Two"
        Calculate(f, "175", "150", "200")

        Dim lines = IO.File.ReadAllLines(path)
        Assert.Equal(5, lines.Length)
        Assert.StartsWith("URFA Valve Calculator - Version: ", lines(0))
        Assert.Equal("Copyright Melsarel Brass Mfg. Co. Inc. 2015", lines(1))
        Assert.StartsWith("Project Name,Floor Location,Static Inlet Pressure (PSI) *,", lines(2))
        Assert.Equal("Tower Two,,175,150,,,200,URFA-20-2.5 (ANGLE BODIES),54.00,37.55,83.00,51.11,105.50,67.49,133.00,90.66,160.00,109.72", lines(4))

        Dim g = StartForm()
        ' A second form choosing the same existing file adds one row without repeating the
        ' headers, so the count goes from 5 to 6.
        Answering(Sub() g.cbCSV.Checked = True, path)
        Calculate(g, "175", "150", "200")
        Assert.Equal(6, IO.File.ReadAllLines(path).Length)
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub CsvLog_CancellingTheDialog_UnticksTheBox()
        Dim f = StartForm()

        ' With no file name, Answering closes the dialog, which acts as a cancel.
        Answering(Sub() f.cbCSV.Checked = True)

        Assert.False(f.cbCSV.Checked)
        Assert.False(f.tbLogFile.Visible)
    End Sub

    <Fact>
    Public Sub PressureBoxes_DropKeysOtherThanDigitsPeriodAndBackspace()
        Dim f = StartForm()
        Dim typed = Function(key As Char)
                        Dim e As New KeyPressEventArgs(key)
                        ' OnKeyPress is called through reflection so the KeyPress handlers of
                        ' tbSIP run. A key they reject comes back as ChrW(0).
                        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.tbSIP, New Object() {e})
                        Return e.KeyChar
                    End Function

        ' Digits, the period and backspace (ChrW(8)) pass through, while comma and letters are
        ' dropped. The comma test above sets Text directly and so bypasses this filter.
        Assert.Equal(New Char() {"7"c, "."c, ChrW(8), ChrW(0), ChrW(0)}, New Char() {"7"c, "."c, ChrW(8), ","c, "a"c}.Select(typed).ToArray())
    End Sub

    <Fact>
    Public Sub EditsAndBodyChanges_BlankTheResultsAndHidePrint()
        Dim f = StartForm()

        Calculate(f, "175", "150", "200")
        ' Setting Text raises the box's change handling, which blanks the results left by the
        ' previous Calculate.
        f.tbFlowRate.Text = "250"
        Assert.All(Results(f), Sub(r) Assert.Equal("", r))
        Assert.False(f.btnPrint.Visible)

        Calculate(f, "175", "150", "200")
        ' Changing the body style blanks the results in the same way.
        f.cmbValveBodyStyle.SelectedIndex = 2
        Assert.All(Results(f), Sub(r) Assert.Equal("", r))
        Assert.False(f.btnPrint.Visible)
    End Sub
End Class
