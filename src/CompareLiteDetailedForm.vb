''' <summary>
''' Compares two calculation methods of a stream calculator over randomly chosen pressure and
''' temperature points and reports how closely they agree. cmdUpdate_Click draws the points and runs
''' every point twice through GetNewResults, once with the main form's detailed option checked and
''' once with its lite option checked. Both sets of five gas properties are kept in paired field
''' lists. Each pair then becomes an absolute percent difference, which is sorted into excellent, OK
''' and poor bands for summary reports. cmdRawData_Click later copies the lists and differences to
''' the clipboard, and Escape cancels a run through a shared flag.
''' </summary>
Public Class CompareLiteDetailedForm

#Region "Declarations"
    ''' <summary>
    ''' Set by the KeyDown handler and polled by cmdUpdate_Click every tenth point after
    ''' Application.DoEvents, so a cancel is noticed only at those checks. It is reset at the start
    ''' of each run.
    ''' </summary>
    Private bEscapekeyPressed As Boolean

    ''' <summary>
    ''' Upper bound of the OK band: a percent difference above 2 and at most 5 counts as OK, and
    ''' anything above 5 counts as poor. The value also appears in the report text.
    ''' </summary>
    Private fpercPoor As Double = 5.0#
    ''' <summary>
    ''' Upper bound of the excellent band, inclusive: a difference of exactly 2.0 is excellent.
    ''' </summary>
    Private fpercExcellent As Double = 2.0#

    ''' <summary>
    ''' The Calc lists hold results of the pass run with the detailed option checked, one entry per
    ''' point. The AACOMes list of each property holds the matching lite-pass result at the same
    ''' index. 999999 marks a point whose calculation failed.
    ''' </summary>
    Private fZCalc As List(Of Double) = New List(Of Double)
    Private fZAACOMes As List(Of Double) = New List(Of Double)
    Private fCpCvCalc As List(Of Double) = New List(Of Double)
    Private fCpCvAACOMes As List(Of Double) = New List(Of Double)
    Private fGasNCalc As List(Of Double) = New List(Of Double)
    Private fGasNAACOMes As List(Of Double) = New List(Of Double)
    Private fDensCalc As List(Of Double) = New List(Of Double)
    Private fDensAACOMes As List(Of Double) = New List(Of Double)
    Private fSoSCalc As List(Of Double) = New List(Of Double)
    Private fSoSAACOMes As List(Of Double) = New List(Of Double)
    ''' <summary>
    ''' Random gauge pressures and temperatures of the test points, indexed like the result lists;
    ''' GetNewResults treats them as psiG and deg F.
    ''' </summary>
    Private fPres As List(Of Double) = New List(Of Double)
    Private fTemp As List(Of Double) = New List(Of Double)
    ''' <summary>
    ''' Absolute percent differences per point, sized in cmdUpdate_Click after both passes finish,
    ''' with 999999 where either side failed. They stay Nothing until a run completes and are read
    ''' by cmdRawData_Click.
    ''' </summary>
    Private fZDiffs As Double()
    Private fCpCvDiffs As Double()
    Private fGasNDiffs As Double()
    Private fDensDiffs As Double()
    Private fSoSDiffs As Double()

#End Region
    ''' <summary>
    ''' Builds a tab-separated table and places it on the clipboard: a header block with the number
    ''' of points and both report texts, then one row per point. It reads the fields left by the
    ''' last completed cmdUpdate_Click. That handler disables this button at the start of a run and
    ''' enables it again only at the end, so a canceled run's partial data cannot be copied.
    ''' </summary>
    Private Sub cmdRawData_Click(sender As System.Object, e As System.EventArgs) Handles cmdRawData.Click

        Dim sDataSet As String = ""
        sDataSet &= "Number of Test Points:" & vbTab & cmbNumPoints.Text & vbNewLine & vbNewLine
        sDataSet &= txtReport1.Text & vbNewLine
        sDataSet &= txtReport2.Text & vbNewLine & vbNewLine

        sDataSet &= "Raw Data" & vbNewLine
        sDataSet &= "Pressure (psiG)" & vbTab & "Temperature (°F)" & vbTab
        sDataSet &= "Detailed-Z" & vbTab & "Lite-Z" & vbTab & "Z Results (% difference)" & vbTab
        sDataSet &= "Detailed-CpCv" & vbTab & "Lite-CpCv" & vbTab & "CpCv Results (% difference)" & vbTab
        sDataSet &= "Detailed-GasN" & vbTab & "Lite-GasN" & vbTab & "GasN Results (% difference)" & vbTab
        sDataSet &= "Detailed-Density (g/cm3)" & vbTab & "Lite-Density (g/cm3)" & vbTab & "Density Results (% difference)" & vbTab
        sDataSet &= "Detailed-Speed of Sound (m/s)" & vbTab & "Lite-Speed of Sound (m/s)" & vbTab & "Speedof Sound Results (% difference)" & vbTab
        sDataSet &= vbNewLine
        ' All lists have the same length as fZCalc, and the Diffs arrays match it after a
        ' completed run.
        For ii = 0 To fZCalc.Count - 1

            ' Each row starts with the point's pressure and temperature, followed by three cells
            ' per property.
            sDataSet &= fPres(ii) & vbTab & fTemp(ii) & vbTab

            ' A pair with either side at the failure value 999999 gets three N/A cells, which
            ' keeps later columns aligned with the header. Differences are printed with one
            ' decimal, e.g. 2.105 becomes 2.1.
            If fZCalc(ii) <> 999999 And fZAACOMes(ii) <> 999999 Then
                sDataSet &= fZCalc(ii) & vbTab & fZAACOMes(ii) & vbTab & Format(fZDiffs(ii), "####0.0") & vbTab
            Else
                sDataSet &= "N/A" & vbTab & "N/A" & vbTab & "N/A" & vbTab
            End If

            If fCpCvCalc(ii) <> 999999 And fCpCvAACOMes(ii) <> 999999 Then

                sDataSet &= fCpCvCalc(ii) & vbTab & fCpCvAACOMes(ii) & vbTab & Format(fCpCvDiffs(ii), "####0.0") & vbTab
            Else
                sDataSet &= "N/A" & vbTab & "N/A" & vbTab & "N/A" & vbTab
            End If

            If fGasNCalc(ii) <> 999999 And fGasNAACOMes(ii) <> 999999 Then
                sDataSet &= fGasNCalc(ii) & vbTab & fGasNAACOMes(ii) & vbTab & Format(fGasNDiffs(ii), "####0.0") & vbTab
            Else
                sDataSet &= "N/A" & vbTab & "N/A" & vbTab & "N/A" & vbTab
            End If

            If fDensCalc(ii) <> 999999 And fDensAACOMes(ii) <> 999999 Then
                sDataSet &= fDensCalc(ii) & vbTab & fDensAACOMes(ii) & vbTab & Format(fDensDiffs(ii), "####0.0") & vbTab
            Else
                sDataSet &= "N/A" & vbTab & "N/A" & vbTab & "N/A" & vbTab
            End If

            If fSoSCalc(ii) <> 999999 And fSoSAACOMes(ii) <> 999999 Then
                sDataSet &= fSoSCalc(ii) & vbTab & fSoSAACOMes(ii) & vbTab & Format(fSoSDiffs(ii), "####0.0") & vbTab
            Else
                sDataSet &= "N/A" & vbTab & "N/A" & vbTab & "N/A" & vbTab
            End If
            sDataSet &= vbNewLine

        Next
        Clipboard.SetText(sDataSet)
        Dim ACI = New ACI_Message_Box.ACIMsgBox
        ACI.Display("Data placed in Clipboard.", MsgBoxStyle.OkOnly, "eRCM Thermo", "", "Ok", "")

    End Sub

    ''' <summary>
    ''' Sets up the four range inputs from the main form's atmospheric pressure and the saved
    ''' settings.
    ''' </summary>
    Private Sub frmCompareLitevsDetailed_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.Icon = AppHost.MainForms.MainForm.Icon

        ucMinTemp.AtmPressure = AppHost.MainForms.MainForm.ucATMPress.ReturnValue
        ucMinTemp.Min = -350.0#
        ucMaxTemp.AtmPressure = AppHost.MainForms.MainForm.ucATMPress.ReturnValue
        ucMaxTemp.Min = -350.0#
        ucMinPress.AtmPressure = AppHost.MainForms.MainForm.ucATMPress.ReturnValue
        ' The pressure floor is one above minus atmospheric pressure, so gauge plus atmospheric
        ' pressure stays at least one. For example, with an atmospheric value of 14.7 the lowest
        ' allowed gauge value is -13.7.
        ucMinPress.Min = -ucMinPress.AtmPressure + 1.0#
        ucMaxPress.AtmPressure = AppHost.MainForms.MainForm.ucATMPress.ReturnValue
        ucMaxPress.Min = -ucMaxPress.AtmPressure + 1.0#

        ucMinTemp.DisplayUnit = AppSettings.sTemperatureUnit
        ucMaxTemp.DisplayUnit = AppSettings.sTemperatureUnit
        ucMinPress.DisplayUnit = AppSettings.sPressureUnit
        ucMaxPress.DisplayUnit = AppSettings.sPressureUnit

        ucMinTemp.ReturnValue = AppSettings.fTempMin
        ucMaxTemp.ReturnValue = AppSettings.fTempMax
        ucMinPress.ReturnValue = AppSettings.fPressMin
        ucMaxPress.ReturnValue = AppSettings.fPressMax
        ' Selects the first entry so that cmbNumPoints.Text holds a count when Compare is first
        ' pressed.
        cmbNumPoints.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Runs the whole comparison in a fixed order: reset the lists, draw the points, run the
    ''' detailed pass, run the lite pass, compute differences, then build reports. The main form's
    ''' lite/detailed choice is switched during the passes and restored both on completion and on
    ''' cancel. Any new exit path must restore it too, along with the progress bar and the Compare
    ''' button.
    ''' </summary>
    Private Sub cmdUpdate_Click(sender As System.Object, e As System.EventArgs) Handles cmdUpdate.Click
        Dim LiteCalculationMethod As Boolean
        Dim i As Integer
        Dim ctrProgress As Integer
        Dim ZNumComparable As Integer
        Dim CpCvNumComparable As Integer
        Dim GasNNumComparable As Integer
        Dim DensNumComparable As Integer
        Dim SoSNumComparable As Integer
        Dim fNumExcellent, fNumOK, fNumPoor As Integer
        Dim sZreport As String
        Dim sCpCvreport As String
        Dim sGasNReport As String
        Dim sDensreport As String
        Dim sSoSreport As String

        ' One calculator instance serves both passes; it is prepared again before each.
        Dim tempCalc As SFAStreamCalculator.SFAStreamCalculator = New SFAStreamCalculator.SFAStreamCalculator
        ' Disabled so the raw data of a previous run can't be copied while the lists are being
        ' replaced.
        cmdRawData.Enabled = False

        ' Fresh lists each run, so earlier results don't mix with the new points.
        fZCalc = New List(Of Double)
        fZAACOMes = New List(Of Double)
        fCpCvCalc = New List(Of Double)
        fCpCvAACOMes = New List(Of Double)
        fGasNCalc = New List(Of Double)
        fGasNAACOMes = New List(Of Double)
        fDensCalc = New List(Of Double)
        fDensAACOMes = New List(Of Double)
        fSoSCalc = New List(Of Double)
        fSoSAACOMes = New List(Of Double)
        fPres = New List(Of Double)
        fTemp = New List(Of Double)
        sZreport = ""
        sCpCvreport = ""
        sGasNReport = ""
        sDensreport = ""
        sSoSreport = ""


        Dim RndSeed As Single = Rnd(1)
        ' Val reads the leading number of the combo text. An unreadable or zero count gives no
        ' points, empty difference arrays and reports with all counts zero.
        Dim iNumPoints As Integer = CInt(Val(cmbNumPoints.Text))
        Dim fstartPress As Double = ucMinPress.ReturnValue
        Dim fendPress As Double = ucMaxPress.ReturnValue
        Dim fstartTemp As Double = ucMinTemp.ReturnValue
        Dim fendTemp As Double = ucMaxTemp.ReturnValue
        ' Every list gets one entry per point up front because the passes write results by index.
        ' VB copies the value back into the list item after each ByRef call to GetNewResults.
        For ii = 1 To iNumPoints
            ' Pressure and temperature are drawn independently, so points scatter over the whole
            ' rectangle between the minimum and maximum inputs.
            fPres.Add(RandomBetween(fstartPress, fendPress))
            fTemp.Add(RandomBetween(fstartTemp, fendTemp))
            fCpCvAACOMes.Add(0.0#)
            fGasNAACOMes.Add(0.0#)
            fDensAACOMes.Add(0.0#)
            fSoSAACOMes.Add(0.0#)
            fZAACOMes.Add(0.0#)
            fZCalc.Add(0.0#)
            fCpCvCalc.Add(0.0#)
            fGasNCalc.Add(0.0#)
            fDensCalc.Add(0.0#)
            fSoSCalc.Add(0.0#)
        Next
        tempCalc.FlashIsLLV = True
        tempCalc.NumericalParameters.NormalizationThreshold = 1.0#

        ' Remembers the user's choice on the main form so it can be restored after the passes
        ' overwrite it.
        LiteCalculationMethod = AppHost.MainForms.MainForm.optLite.Checked

        'Run for all data
        txtReport2.Text = "" : txtReport1.Text = ""
        ' Cleared here so an Escape pressed before this run doesn't cancel it at the first check.
        bEscapekeyPressed = False
        ProgressBar1.Minimum = 0
        ' Both passes share one bar of ten steps. ctrProgress is not reset between passes, so its
        ' count carries over from the detailed into the lite pass.
        ProgressBar1.Maximum = 10
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        cmdUpdate.Enabled = False
        cmdUpdate.Text = "Compare ([Esc] to cancel)"
        ' Checking the detailed option makes GetNewResults take its detailed humidity path; the
        ' composition setup below runs after the switch.
        AppHost.MainForms.MainForm.optDetailed.Checked = True
        tempCalc.SetDryCompoundIDs(AppSettings.sFromComDBFile)
        AppSettings.SetNormalCompositionWithUnits(tempCalc)
        For k = 0 To fPres.Count - 1
            ' Detailed results go into the Calc lists; a failed point receives 999999 in all five.
            GetNewResults(tempCalc, fPres(k), fTemp(k), fZCalc(k), fCpCvCalc(k), fGasNCalc(k), fDensCalc(k), fSoSCalc(k))
            ' The bar advances once the counter exceeds a fifth of the point count. For example,
            ' with 50 points the threshold is 10, so the counter must reach 11 and the bar steps
            ' on every 12th point.
            If ctrProgress > iNumPoints * 2 / 10 Then
                ctrProgress = 0
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Value = ProgressBar1.Value - 1
                ProgressBar1.Value = ProgressBar1.Value + 1
                Application.DoEvents()
            Else
                ctrProgress = ctrProgress + 1
            End If
            ' Every tenth point, starting with the first, pending window messages are processed so
            ' the KeyDown handler can set the cancel flag, which is then checked. A cancel
            ' restores the main form's options and the controls but leaves Raw Data disabled and
            ' the report showing only the cancel text.
            If k Mod 10 = 0 Then
                Application.DoEvents()
                If bEscapekeyPressed Then
                    txtReport1.Text = "Process canceled."
                    AppHost.MainForms.MainForm.optLite.Checked = LiteCalculationMethod
                    AppHost.MainForms.MainForm.optDetailed.Checked = Not AppHost.MainForms.MainForm.optLite.Checked
                    ProgressBar1.Visible = False
                    cmdUpdate.Enabled = True
                    cmdUpdate.Text = "Compare"
                    Exit Sub
                End If
            End If
        Next k
        Application.DoEvents()
        ' Second pass with the lite option checked, over the same points; the calculator is
        ' prepared again after the switch.
        AppHost.MainForms.MainForm.optLite.Checked = True
        tempCalc.SetDryCompoundIDs(AppSettings.sFromComDBFile)
        AppSettings.SetNormalCompositionWithUnits(tempCalc)
        For k = 0 To fPres.Count - 1
            ' Lite results go into the AACOMes lists at the same index as the detailed ones.
            GetNewResults(tempCalc, fPres(k), fTemp(k), fZAACOMes(k), fCpCvAACOMes(k), fGasNAACOMes(k), fDensAACOMes(k), fSoSAACOMes(k))
            If ctrProgress > iNumPoints * 2 / 10 Then
                ctrProgress = 0
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Value = ProgressBar1.Value - 1
                ProgressBar1.Value = ProgressBar1.Value + 1
                Application.DoEvents()
            Else
                ctrProgress = ctrProgress + 1
            End If
            ' Same cancel check as in the detailed pass.
            If k Mod 10 = 0 Then
                Application.DoEvents()
                If bEscapekeyPressed Then
                    txtReport1.Text = "Process canceled."
                    AppHost.MainForms.MainForm.optLite.Checked = LiteCalculationMethod
                    AppHost.MainForms.MainForm.optDetailed.Checked = Not AppHost.MainForms.MainForm.optLite.Checked
                    ProgressBar1.Visible = False
                    cmdUpdate.Enabled = True
                    cmdUpdate.Text = "Compare"
                    Exit Sub
                End If
            End If
        Next k
        ' All five arrays take the point count as their length, with upper bound Count - 1.
        ReDim fZDiffs(fZAACOMes.Count - 1)
        ReDim fCpCvDiffs(fZAACOMes.Count - 1)
        ReDim fGasNDiffs(fZAACOMes.Count - 1)
        ReDim fDensDiffs(fZAACOMes.Count - 1)
        ReDim fSoSDiffs(fZAACOMes.Count - 1)

        For i = 0 To fZDiffs.Count - 1
            'Don't run any comparisons if either value is a null
            If fZCalc(i) <> 999999 And fZAACOMes(i) <> 999999 Then
                ' The difference is the lite value as a percent of the detailed value, minus 100,
                ' made absolute, so the detailed value is the reference. E.g. detailed Z 0.95 and
                ' lite 0.97: 0.97/0.95*100 = 102.105, giving a difference of 2.105. Only pairs
                ' without the failure value count as comparable.
                fZDiffs(i) = fZAACOMes(i) / fZCalc(i) * 100.0#
                fZDiffs(i) = Math.Abs(fZDiffs(i) - 100.0#)
                ZNumComparable = ZNumComparable + 1
            Else
                ' The failure marker is carried into the difference so the band counts and the raw
                ' data skip the point.
                fZDiffs(i) = 999999
            End If

            'Don't run any comparisons if either value is a null
            If fCpCvCalc(i) <> 999999 And fCpCvAACOMes(i) <> 999999 Then
                fCpCvDiffs(i) = fCpCvAACOMes(i) / fCpCvCalc(i) * 100.0#
                fCpCvDiffs(i) = Math.Abs(fCpCvDiffs(i) - 100.0#)
                CpCvNumComparable = CpCvNumComparable + 1
            Else
                fCpCvDiffs(i) = 999999
            End If

            'Don't run any comparisons if either value is a null
            If fGasNCalc(i) <> 999999 And fGasNAACOMes(i) <> 999999 Then
                fGasNDiffs(i) = fGasNAACOMes(i) / fGasNCalc(i) * 100.0#
                fGasNDiffs(i) = Math.Abs(fGasNDiffs(i) - 100.0#)
                GasNNumComparable = GasNNumComparable + 1
            Else
                fGasNDiffs(i) = 999999
            End If

            'Don't run any comparisons if either value is a null
            If fDensCalc(i) <> 999999 And fDensAACOMes(i) <> 999999 Then
                fDensDiffs(i) = fDensAACOMes(i) / fDensCalc(i) * 100.0#
                fDensDiffs(i) = Math.Abs(fDensDiffs(i) - 100.0#)
                DensNumComparable = DensNumComparable + 1
            Else
                fDensDiffs(i) = 999999
            End If

            'Don't run any comparisons if either value is a null
            If fSoSCalc(i) <> 999999 And fSoSAACOMes(i) <> 999999 Then
                fSoSDiffs(i) = fSoSAACOMes(i) / fSoSCalc(i) * 100.0#
                fSoSDiffs(i) = Math.Abs(fSoSDiffs(i) - 100.0#)
                SoSNumComparable = SoSNumComparable + 1
            Else
                fSoSDiffs(i) = 999999
            End If
        Next


        ' The band counters are shared by all properties, so they are reset before each loop. Each
        ' comparable difference lands in exactly one band: at most 2 is excellent, above 2 up to 5
        ' is OK, above 5 is poor. The 2.105 example is therefore OK.
        fNumExcellent = 0 : fNumOK = 0 : fNumPoor = 0
        For i = 0 To fZDiffs.Count - 1
            If fZDiffs(i) <> 999999 Then
                If fZDiffs(i) <= fpercExcellent Then
                    fNumExcellent = fNumExcellent + 1
                Else
                    If fZDiffs(i) <= fpercPoor Then
                        fNumOK = fNumOK + 1
                    Else
                        fNumPoor = fNumPoor + 1
                    End If
                End If
            End If
        Next

        ' Band labels are built from the threshold fields, so changing those fields also changes
        ' the text.
        sZreport = "Gas Compressibility (Z-value) Report" & vbNewLine & vbNewLine
        sZreport = sZreport & "Number of comparable points: " & ZNumComparable & vbNewLine
        sZreport = sZreport & "Number of Excellent Points (0-" & fpercExcellent & "% difference): " & fNumExcellent & vbNewLine
        sZreport = sZreport & "Number of OK Points (" & fpercExcellent + 1.0# & "-" & fpercPoor & "% difference): " & fNumOK & vbNewLine
        sZreport = sZreport & "Number of Poor Points (" & fpercPoor + 1.0# & "+% difference): " & fNumPoor & vbNewLine

        ' Z, CpCv and GasN reports fill the first box and density and speed of sound the second.
        ' The first box's text is replaced here, which also removes anything left there; the
        ' second box was cleared at the start of the run.
        txtReport1.Text = sZreport & vbNewLine & vbNewLine

        fNumExcellent = 0 : fNumOK = 0 : fNumPoor = 0
        For i = 0 To fCpCvDiffs.Count - 1
            If fCpCvDiffs(i) <> 999999 Then
                If fCpCvDiffs(i) <= fpercExcellent Then
                    fNumExcellent = fNumExcellent + 1
                Else
                    If fCpCvDiffs(i) <= fpercPoor Then
                        fNumOK = fNumOK + 1
                    Else
                        fNumPoor = fNumPoor + 1
                    End If
                End If
            End If
        Next

        sCpCvreport = "Gas CpCv Report" & vbNewLine & vbNewLine
        sCpCvreport = sCpCvreport & "Number of comparable points: " & CpCvNumComparable & vbNewLine
        sCpCvreport = sCpCvreport & "Number of Excellent Points (0-" & fpercExcellent & "% difference): " & fNumExcellent & vbNewLine
        sCpCvreport = sCpCvreport & "Number of OK Points (" & fpercExcellent + 1.0# & "-" & fpercPoor & "% difference): " & fNumOK & vbNewLine
        sCpCvreport = sCpCvreport & "Number of Poor Points (" & fpercPoor + 1.0# & "+% difference): " & fNumPoor & vbNewLine

        txtReport1.Text = txtReport1.Text & sCpCvreport & vbNewLine & vbNewLine

        ' The GasN loop runs over the CpCv array's length, which equals the GasN array's length
        ' since all five were sized together.
        fNumExcellent = 0 : fNumOK = 0 : fNumPoor = 0
        'count excellent, ok, and poor points
        For i = 0 To fCpCvDiffs.Count - 1
            'if diff is null, 999999, then don't count points
            If fGasNDiffs(i) <> 999999 Then
                If fGasNDiffs(i) <= fpercExcellent Then
                    fNumExcellent = fNumExcellent + 1
                Else
                    If fGasNDiffs(i) <= fpercPoor Then
                        fNumOK = fNumOK + 1
                    Else
                        fNumPoor = fNumPoor + 1
                    End If
                End If
            End If
        Next

        sGasNReport = "GasN Report" & vbNewLine & vbNewLine
        sGasNReport = sGasNReport & "Number of comparable points: " & GasNNumComparable & vbNewLine
        sGasNReport = sGasNReport & "Number of Excellent Points (0-" & fpercExcellent & "% difference): " & fNumExcellent & vbNewLine
        sGasNReport = sGasNReport & "Number of OK Points (" & fpercExcellent + 1.0# & "-" & fpercPoor & "% difference): " & fNumOK & vbNewLine
        sGasNReport = sGasNReport & "Number of Poor Points (" & fpercPoor + 1.0# & "+% difference): " & fNumPoor & vbNewLine

        txtReport1.Text = txtReport1.Text & sGasNReport

        fNumExcellent = 0 : fNumOK = 0 : fNumPoor = 0
        'count excellent, ok, and poor points
        For i = 0 To fDensDiffs.Count - 1
            'if diff is null, 999999, then don't count points
            If fDensDiffs(i) <> 999999 Then
                If fDensDiffs(i) <= fpercExcellent Then
                    fNumExcellent = fNumExcellent + 1
                Else
                    If fDensDiffs(i) <= fpercPoor Then
                        fNumOK = fNumOK + 1
                    Else
                        fNumPoor = fNumPoor + 1

                    End If
                End If
            End If
        Next

        sDensreport = "Density Report" & vbNewLine & vbNewLine
        sDensreport = sDensreport & "Number of comparable points: " & DensNumComparable & vbNewLine
        sDensreport = sDensreport & "Number of Excellent Points (0-" & fpercExcellent & "% difference): " & fNumExcellent & vbNewLine
        sDensreport = sDensreport & "Number of OK Points (" & fpercExcellent + 1.0# & "-" & fpercPoor & "% difference): " & fNumOK & vbNewLine
        sDensreport = sDensreport & "Number of Poor Points (" & fpercPoor + 1.0# & "+% difference): " & fNumPoor & vbNewLine

        txtReport2.Text = txtReport2.Text & sDensreport & vbNewLine & vbNewLine

        fNumExcellent = 0 : fNumOK = 0 : fNumPoor = 0
        'count excellent, ok, and poor points
        For i = 0 To fSoSDiffs.Count - 1
            'if diff is null, 999999, then don't count points
            If fSoSDiffs(i) <> 999999 Then
                If fSoSDiffs(i) <= fpercExcellent Then
                    fNumExcellent = fNumExcellent + 1
                Else
                    If fSoSDiffs(i) <= fpercPoor Then
                        fNumOK = fNumOK + 1
                    Else
                        fNumPoor = fNumPoor + 1
                    End If
                End If
            End If
        Next

        sSoSreport = "Speed of Sound Report" & vbNewLine & vbNewLine
        sSoSreport = sSoSreport & "Number of comparable points: " & SoSNumComparable & vbNewLine
        sSoSreport = sSoSreport & "Number of Excellent Points (0-" & fpercExcellent & "% difference): " & fNumExcellent & vbNewLine
        sSoSreport = sSoSreport & "Number of OK Points (" & fpercExcellent + 1.0# & "-" & fpercPoor & "% difference): " & fNumOK & vbNewLine
        sSoSreport = sSoSreport & "Number of Poor Points (" & fpercPoor + 1.0# & "+% difference): " & fNumPoor & vbNewLine

        txtReport2.Text = txtReport2.Text & sSoSreport

        ' Restores the user's lite/detailed choice and re-enables the controls; only a completed
        ' run re-enables Raw Data.
        AppHost.MainForms.MainForm.optLite.Checked = LiteCalculationMethod
        AppHost.MainForms.MainForm.optDetailed.Checked = Not AppHost.MainForms.MainForm.optLite.Checked
        ProgressBar1.Visible = False
        cmdUpdate.Enabled = True
        cmdUpdate.Text = "Compare"
        cmdRawData.Enabled = True
    End Sub

    ''' <summary>
    ''' Rnd returns a Single in [0, 1), so the result runs from c0 up to but not including c1. E.g.
    ''' c0 = 10, c1 = 110 and Rnd 0.25 give 35. If c0 exceeds c1, the result lies between them,
    ''' counting down from c0.
    ''' </summary>
    Private Function RandomBetween(c0 As Double, c1 As Double) As Double
        Return c0 + (Rnd() * (c1 - c0))
    End Function
    ''' <summary>
    ''' Sets the composition for one point, adds humidity when asked, converts units, runs a TP
    ''' flash and returns five gas properties through ByRef arguments. Any failure writes 999999 to
    ''' all five, so a point's properties always fail together.
    ''' </summary>
    Private Sub GetNewResults(tempCalc As SFAStreamCalculator.SFAStreamCalculator, pres As Double, temp As Double, ByRef Z As Double, ByRef CpCv As Double, ByRef GasN As Double, ByRef Density As Double, ByRef SoS As Double)
        ' The composition is set again before each point from the stored values, in dry or wet
        ' form according to bCompoundsIsDry.
        If AppSettings.bCompoundsIsDry Then
            tempCalc.SetDryCompoundAmounts(AppSettings.sCompoundVals)
        Else
            tempCalc.SetWetCompoundAmounts(AppSettings.sCompoundVals)
        End If
        ' Humidity is skipped when the last entry of the humidity combo is selected or its text
        ' reads as zero or less.
        If AppHost.MainForms.MainForm.cmbRelHumidity.SelectedIndex <> (AppHost.MainForms.MainForm.cmbRelHumidity.Items.Count - 1) AndAlso Val(AppHost.MainForms.MainForm.cmbRelHumidity.Text) > 0.0# Then
            If AppHost.MainForms.MainForm.optDetailed.Checked Then
                ' The detailed path reports failure by returning False; the point then gets the
                ' failure value without a flash.
                If Not AppHost.MainForms.MainForm.SetMixtureToAirSatContDetailed(tempCalc, temp, pres, Val(AppHost.MainForms.MainForm.cmbRelHumidity.Text)) Then
                    Z = 999999 : CpCv = 999999 : GasN = 999999 : Density = 999999 : SoS = 999999
                    Exit Sub
                End If

            Else
                ' The lite path takes humidity as a fraction (e.g. 50 becomes 0.5) and takes
                ' temperature before pressure; its result is not checked.
                AppHost.MainForms.MainForm.SetMixtureToAirSatContLite(tempCalc, (Val(AppHost.MainForms.MainForm.cmbRelHumidity.Text) * 0.01), temp, pres)
            End If
        End If

        ' Inputs are taken as psiG and deg F and converted to atm and K for the calculator; the
        ' Convert method of ucMinTemp serves as a general unit converter here, including for
        ' pressure.
        Dim calcPress As Double = ucMinTemp.Convert(pres, UnitConversion.UnitTypeEnum.TypePressure, "psiG", "atm")
        Dim calcTemp As Double = ucMinTemp.Convert(temp, UnitConversion.UnitTypeEnum.TypeTemperature, "deg F", "K")

        Try
            tempCalc.CalculationPressure = calcPress
            tempCalc.CalculationTemperature = calcTemp
            tempCalc.TPFlash()
            Z = tempCalc.GasCompressibilityFactor
            CpCv = tempCalc.GasCpCvRatio
            ' GasN is evaluated at 5% above the flash pressure, e.g. 10 atm gives 10.5.
            GasN = tempCalc.GasN(calcPress * 1.05)
            Density = tempCalc.GasDensity
            SoS = tempCalc.GasSoundSpeed

        Catch ex As Exception
            ' Any exception from the calculator marks the whole point as failed instead of ending
            ' the run.
            Z = 999999
            CpCv = 999999
            GasN = 999999
            Density = 999999
            SoS = 999999
        End Try
    End Sub
    ''' <summary>
    ''' Only sets the flag; the running comparison sees it at its next check, which comes every
    ''' tenth point.
    ''' </summary>
    Private Sub frmCompareLitevsDetailed_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then bEscapekeyPressed = True
    End Sub

End Class
