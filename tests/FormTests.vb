<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each task of the program through its own forms, as the main window's menu opens them, then the
''' rules that those tasks rest on. Settings go to a temporary application-data folder.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' GetRandomFileName gives a new folder name for each instance, and xUnit makes a new instance
    ''' for each test, so each test reads and writes its own Settings.txt.
    ''' </summary>
    Private ReadOnly sAppData As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())

    Public Sub New()
        ' On Unix-like systems .NET takes Environment.SpecialFolder.ApplicationData from
        ' XDG_CONFIG_HOME, so Globals.SettingsFile then points inside sAppData.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", sAppData)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If IO.Directory.Exists(sAppData) Then IO.Directory.Delete(sAppData, True)
        ' The module fields outlive the test, so the fields the tests change go back to the values
        ' Globals and AppSettings declare; without this a later test would start with, say,
        ' IterationMaximumNumber = 1.
        ConvergenceCriterion = 0.000001 : IterationMaximumNumber = 50 : MinimumGasPercent = 0.5
        AppSettings.bCompoundsIsDry = True : AppSettings.sCompoundVals = "90,5,2,0.5,0.5,0.2,1,0.8"
    End Sub

    ''' <summary>
    ''' Clicks what opens a modal form, runs check on that form once it shows, then closes it.
    ''' </summary>
    Private Shared Sub OnModal(click As Action, check As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim bShown As Boolean
        ' A Windows Forms timer ticks on this thread's message loop, and ShowDialog runs that loop
        ' while click() blocks, so the tick fires while the modal form is up.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   ' The form opened last is taken as the modal one, and its Modal
                                   ' flag shows whether click really opened a dialog.
                                   Dim modal = Application.OpenForms(Application.OpenForms.Count - 1)
                                   bShown = modal.Modal
                                   Try
                                       check(modal)
                                   Catch ex As Exception
                                       failure = ex
                                   Finally
                                       ' Closing the form in Finally ends ShowDialog even when
                                       ' check fails, so click() returns and the test cannot hang.
                                       modal.Close()
                                   End Try
                               End Sub
        timer.Start()
        click()
        timer.Dispose()
        ' The failure is rethrown only after click() has returned, on the test's own call stack,
        ' and ExceptionDispatchInfo keeps the original stack trace.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        ' If click() opens nothing, it returns before the first tick, the timer is disposed
        ' unfired, and bShown stays False.
        Assert.True(bShown, "No modal form opened.")
    End Sub

    ''' <summary>
    ''' Sets the main window's humidity, opens the compare from its menu, presses Compare and checks
    ''' the open form.
    ''' </summary>
    Private Shared Sub Compare(humidity As String, check As Action(Of CompareLiteDetailedForm), Optional setUp As Action(Of CompareLiteDetailedForm) = Nothing)
        ' This is the shared default instance, so the mode and humidity set on it carry from one
        ' test to the next.
        Dim main = AppHost.MainForms.MainForm
        main.Show()
        main.cmbRelHumidity.Text = humidity
        OnModal(AddressOf main.mnuCompareLiteDetailed.PerformClick,
                Sub(form)
                    Dim compare = DirectCast(form, CompareLiteDetailedForm)
                    ' Index 0 is the count that the raw-data test expects to give 100 points.
                    compare.cmbNumPoints.SelectedIndex = 0
                    ' setUp runs after the default point count and before Update, so it can
                    ' override it, as the Escape test does with index 2.
                    setUp?.Invoke(compare)
                    compare.cmdUpdate.PerformClick()
                    check(compare)
                End Sub)
    End Sub

    ''' <summary>
    ''' Presses Copy Raw Data, closes its message box and returns the clipboard's text.
    ''' </summary>
    Private Shared Function RawData(compare As CompareLiteDetailedForm) As String
        ' The copy confirms with a message box; its caption is checked, and the box is closed
        ' before the clipboard is read.
        OnModal(AddressOf compare.cmdRawData.PerformClick, Sub(box) Assert.Equal("eRCM Thermo", box.Text))
        Return Clipboard.GetText()
    End Function

    Private Shared Function RawRows(data As String) As String()()
        ' The clipboard text has Windows line ends, which is what vbNewLine matches.
        Dim lines = data.Split({vbNewLine}, StringSplitOptions.None)
        ' The rows start two lines after the "Raw Data" line, which skips that line and the
        ' column-header line; blank lines are dropped. For lines "Raw Data", header, row1, "" this
        ' gives just row1.
        Return lines.Skip(Array.IndexOf(lines, "Raw Data") + 2).Where(Function(l) l <> "").Select(Function(l) l.Split(ControlChars.Tab)).ToArray()
    End Function

    ''' <summary>
    ''' The count on the line that starts with label, in the report section with that title.
    ''' </summary>
    Private Shared Function ReportCount(report As String, title As String, label As String) As Integer
        ' Several reports in the same text box share their labels, so the search starts at the
        ' title and takes the first matching line after it. A title that is only a prefix, such as
        ' "Gas Compressibility", also works.
        Dim line = report.Substring(report.IndexOf(title)).Split({vbNewLine}, StringSplitOptions.None).First(Function(l) l.StartsWith(label))
        ' The count follows the last colon; for "Number of OK: 37" this gives 37, and CInt accepts
        ' the leading space.
        Return CInt(line.Substring(line.LastIndexOf(":"c) + 1))
    End Function

    ''' <summary>
    ''' Three reports are read from txtReport1 and two from txtReport2.
    ''' </summary>
    Private Shared ReadOnly Reports As (Title As String, Box As Func(Of CompareLiteDetailedForm, String))() = {
        ("Gas Compressibility (Z-value) Report", Function(c) c.txtReport1.Text), ("Gas CpCv Report", Function(c) c.txtReport1.Text),
        ("GasN Report", Function(c) c.txtReport1.Text), ("Density Report", Function(c) c.txtReport2.Text), ("Speed of Sound Report", Function(c) c.txtReport2.Text)}

    <Fact>
    Public Sub StartShowsTheSplashAndLeavesTheMainWindow()
        Dim start = AppHost.MainForms.StartForm
        start.Show()
        Dim splash = AppHost.MainForms.SplashForm
        Assert.True(splash.Visible)
        Assert.True(AppHost.MainForms.MainForm.Visible)

        Dim until = DateTime.Now.AddSeconds(10)
        ' DoEvents lets the start form's queued work run on this thread; the loop gives up after
        ' 10 seconds, and the assertions below then fail.
        Do Until start.IsDisposed OrElse DateTime.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(start.IsDisposed)
        Assert.True(splash.IsDisposed)
        Assert.True(AppHost.MainForms.MainForm.Visible)
    End Sub

    <Fact>
    Public Sub CompareFillsBothReportsAndGivesBackTheMethod()
        ' Detailed is chosen here so the assertions after the compare can show that the main
        ' window still has that method afterwards.
        AppHost.MainForms.MainForm.optDetailed.Checked = True
        ' From 100 psiG up, water at 50 % humidity stays vapour at every point.
        Dim setUp = Sub(compare As CompareLiteDetailedForm) compare.ucMinPress.ReturnValue = 100
        Compare("50", Sub(compare)
                          For Each report In Reports
                              Dim text = report.Box(compare)
                              Dim iComparable = ReportCount(text, report.Title, "Number of comparable points")
                              Assert.Equal(100, iComparable)
                              ' The grade counts adding up to the comparable count means each
                              ' comparable point gets exactly one grade.
                              Assert.Equal(iComparable, {"Number of Excellent", "Number of OK", "Number of Poor"}.Sum(Function(label) ReportCount(text, report.Title, label)))
                          Next
                          Assert.True(compare.cmdRawData.Enabled)
                      End Sub, setUp)
        Assert.True(AppHost.MainForms.MainForm.optDetailed.Checked)
        Assert.False(AppHost.MainForms.MainForm.optLite.Checked)

        ' A saved composition that is not dry ends with its water.
        AppSettings.bCompoundsIsDry = False : AppSettings.sCompoundVals = "89,5,2,0.5,0.5,0.2,1,0.8,1"
        ' With nine saved values and bCompoundsIsDry False, SetWetAmounts drops the last one, the
        ' saved water, and rescales the eight dry values, which add up to 99, by (100 − water) /
        ' 99.
        Compare("50", Sub(compare) Assert.Equal(100, ReportCount(compare.txtReport1.Text, "Gas Compressibility", "Number of comparable points")), setUp)
    End Sub

    <Fact>
    Public Sub CopyRawDataPlacesThePointsAndReportsInTheClipboard()
        Compare("50", Sub(compare)
                          Dim data = RawData(compare)
                          Assert.StartsWith("Number of Test Points:" & vbTab & "100", data)
                          Assert.Contains(compare.txtReport1.Text, data)
                          Assert.Contains(compare.txtReport2.Text, data)
                          Dim rows = RawRows(data)
                          Assert.Equal(100, rows.Length)
                          ' Each row has 18 tab-separated columns.
                          Assert.All(rows, Sub(row) Assert.Equal(18, row.Length))
                          ' The third column holds a value exactly at the points the
                          ' compressibility report counts as comparable.
                          Assert.Equal(ReportCount(compare.txtReport1.Text, "Gas Compressibility", "Number of comparable points"), rows.Count(Function(row) row(2) <> "N/A"))
                      End Sub)
    End Sub

    <Fact>
    Public Sub SpeedParametersAreStoredSavedAndPutTheMainWindowInLiteMode()
        Dim main = AppHost.MainForms.MainForm
        main.Show()
        main.optDetailed.Checked = True
        ' Setting 33 first shows that the form opens with the current value, not with a default of
        ' its own.
        IterationMaximumNumber = 33
        OnModal(AddressOf main.mnuSpeedParameters.PerformClick,
                Sub(form)
                    Dim speed = DirectCast(form, SpeedParametersForm)
                    Assert.Equal("33", speed.txtIterationMaxNumber.Text)
                    speed.txtConvergenceCriterion.Text = "1e-05"
                    speed.txtIterationMaxNumber.Text = "20"
                    speed.txtMinimumGasPercent.Text = "2"
                    speed.cmdUpdate.PerformClick()
                End Sub)
        Assert.Equal({0.00001, 20, 2}, {ConvergenceCriterion, IterationMaximumNumber, MinimumGasPercent})
        ' Update also calls for Lite mode, so the Detailed choice made above is replaced.
        Assert.True(main.optLite.Checked)

        ' Zeroing the fields and then importing proves that Update also wrote the values to
        ' Settings.txt.
        ConvergenceCriterion = 0 : IterationMaximumNumber = 0 : MinimumGasPercent = 0
        ImportSettings()
        Assert.Equal({0.00001, 20, 2}, {ConvergenceCriterion, IterationMaximumNumber, MinimumGasPercent})
    End Sub

    <Fact>
    Public Sub EachPropertyIsGradedExcellentOkOrPoor()
        ' 40 °F at 800 psiG with a convergence criterion so loose that the Lite pass stops after one
        ' step on the compressibility, so the properties differ by different amounts.
        ConvergenceCriterion = 1
        Compare("10", Sub(compare)
                          Assert.Equal(100, ReportCount(compare.txtReport2.Text, "Speed of Sound Report", "Number of Excellent"))
                          Assert.Equal(100, ReportCount(compare.txtReport1.Text, "Gas CpCv Report", "Number of OK"))
                          Assert.Equal(100, ReportCount(compare.txtReport1.Text, "Gas Compressibility", "Number of Poor"))
                      End Sub,
                      Sub(compare)
                          ' With equal minimum and maximum, every one of the 100 points is the
                          ' same state, so each report puts all of them in a single grade.
                          compare.ucMinTemp.ReturnValue = 40 : compare.ucMaxTemp.ReturnValue = 40
                          compare.ucMinPress.ReturnValue = 800 : compare.ucMaxPress.ReturnValue = 800
                      End Sub)
    End Sub

    <Fact>
    Public Sub APointThatCannotBeComputedCountsNowhereAndShowsNA()
        ' One iteration is too few for the Lite pass to converge at any point.
        IterationMaximumNumber = 1
        Compare("50", Sub(compare)
                          For Each report In Reports
                              For Each label In {"Number of comparable points", "Number of Excellent", "Number of OK", "Number of Poor"}
                                  Assert.Equal(0, ReportCount(report.Box(compare), report.Title, label))
                              Next
                          Next
                          ' Every column but three of the 18 reads N/A at each point.
                          Assert.All(RawRows(RawData(compare)), Sub(row) Assert.Equal(15, row.Count(Function(value) value = "N/A")))
                      End Sub)
    End Sub

    <Fact>
    Public Sub EscapeCancelsACompare()
        AppHost.MainForms.MainForm.optLite.Checked = True
        Compare("50", Sub(compare)
                          Assert.Equal("Process canceled.", compare.txtReport1.Text)
                          Assert.False(compare.cmdRawData.Enabled)
                          Assert.True(compare.cmdUpdate.Enabled)
                          Assert.False(compare.ProgressBar1.Visible)
                      End Sub,
                      Sub(compare)
                          ' Index 2 replaces the index 0 that Compare chose; the 1 ms timer
                          ' started next then ticks during the run that cmdUpdate starts.
                          compare.cmbNumPoints.SelectedIndex = 2
                          Dim timer As New Timer With {.Interval = 1}
                          AddHandler timer.Tick, Sub()
                                                     timer.Stop()
                                                     ' OnKeyDown is protected on Control, so it is called
                                                     ' by reflection to give the form an Escape key
                                                     ' without real keyboard focus.
                                                     GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(compare, {New KeyEventArgs(Keys.Escape)})
                                                 End Sub
                          timer.Start()
                      End Sub)
        ' A cancelled compare still leaves Lite selected on the main window.
        Assert.True(AppHost.MainForms.MainForm.optLite.Checked)
        Assert.False(AppHost.MainForms.MainForm.optDetailed.Checked)
    End Sub

    <Fact>
    Public Sub ConvertToDoubleReadsNumbersInAnyCultureAndGivesZeroOtherwise()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' de-DE writes decimals with a comma, so a parse that follows the current culture
            ' would read "0.5" differently; ConvertToDouble gives 0.5 here all the same.
            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            Assert.Equal(0.5, ConvertToDouble("0.5"))
            Assert.Equal(0.000001, ConvertToDouble("1e-06"))
            Assert.Equal(0.0, ConvertToDouble("fast"))
            Assert.Equal(0.0, ConvertToDouble(""))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub DetailedHumidityAddsNoWaterThatCannotBeVapourWhereLiteStillDoes()
        Dim main = AppHost.MainForms.MainForm
        ' With FlashIsLLV, water beyond what the gas holds would drop out in the flash; the
        ' calculator is built straight from the shipped data file.
        Dim calc As New SFAStreamCalculator.SFAStreamCalculator With {.FlashIsLLV = True}
        calc.SetDryCompoundIDs(AppSettings.sFromComDBFile)
        Dim Z = Function(temperature As Double)
                    calc.CalculationTemperature = main.ucATMPress.Convert(temperature, UnitConversion.UnitTypeEnum.TypeTemperature, "° F", "K")
                    ' The calculator takes pressure in atm, so 1.0 stands for 0 psiG at about one
                    ' atmosphere.
                    calc.CalculationPressure = 1.0#
                    calc.TPFlash()
                    Return calc.GasCompressibilityFactor
                End Function

        ' 300 °F at 0 psiG boils water; 800 °F is above water's critical temperature.
        For Each temperature In {300.0#, 800.0#}
            ' The Lite call at the end of each pass leaves water in the calculator, so the dry
            ' composition is set again before each temperature.
            AppSettings.SetNormalCompositionWithUnits(calc)
            Dim fDryZ = Z(temperature)
            ' The Detailed method takes humidity in percent (50), while the Lite one takes a
            ' fraction (0.5).
            Assert.False(main.SetMixtureToAirSatContDetailed(calc, temperature, 0, 50))
            ' An unchanged Z shows that the False return left the mixture untouched.
            Assert.Equal(fDryZ, Z(temperature))
            ' At 300 °F the Antoine term is about 3,500 mmHg, so 0.5 × 100 × 3,500 / P reaches the
            ' 100 % cap at any pressure below about 1,750 mmHg.
            main.SetMixtureToAirSatContLite(calc, 0.5, temperature, 0)
            Assert.NotEqual(fDryZ, Z(temperature))
        Next

        AppSettings.SetNormalCompositionWithUnits(calc)
        Dim fDry = Z(100)
        ' At 100 °F water's saturation pressure is far below the total pressure, so the Detailed
        ' method adds water and returns True.
        Assert.True(main.SetMixtureToAirSatContDetailed(calc, 100, 0, 50))
        Assert.NotEqual(fDry, Z(100))
    End Sub

End Class
