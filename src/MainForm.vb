Public Class MainForm

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ImportSettings()

        ' 0 to 100 %, then the last entry, which applies no humidity.
        For i = 0 To 100
            cmbRelHumidity.Items.Add(i.ToString())
        Next
        cmbRelHumidity.Items.Add("None")
        cmbRelHumidity.SelectedIndex = cmbRelHumidity.Items.Count - 1
    End Sub

    Private Sub mnuCompareLiteDetailed_Click(sender As Object, e As EventArgs) Handles mnuCompareLiteDetailed.Click
        CompareLiteDetailedForm.ShowDialog(Me)
    End Sub

    Private Sub mnuSpeedParameters_Click(sender As Object, e As EventArgs) Handles mnuSpeedParameters.Click
        SpeedParametersForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Lite calculations use the speed parameters that SpeedParametersForm sets.
    ''' </summary>
    Public Sub SetLiteMode()
        optLite.Checked = True
    End Sub

    ''' <summary>
    ''' Adds water at RH (%) times the saturated content, from the IAPWS saturation-pressure equation
    ''' with the Poynting correction. Returns False, leaving the mixture as it is, where the water
    ''' cannot be held as vapour at this temperature (°F) and pressure (psiG).
    ''' </summary>
    Public Function SetMixtureToAirSatContDetailed(calc As SFAStreamCalculator.SFAStreamCalculator, temperature As Double, pressure As Double, relHumidity As Double) As Boolean
        Const Tc As Double = 647.096, Pc As Double = 22064.0#
        Dim T = ucATMPress.Convert(temperature, UnitConversion.UnitTypeEnum.TypeTemperature, "° F", "K")
        Dim P = ucATMPress.Convert(pressure + ucATMPress.ReturnValue, UnitConversion.UnitTypeEnum.TypePressure, "psiA", "kPa")
        If T >= Tc Then Return False
        Dim tau = 1.0# - T / Tc
        Dim Psat = Pc * Math.Exp(Tc / T * (-7.85951783 * tau + 1.84408259 * tau ^ 1.5 - 11.7866497 * tau ^ 3 + 22.6807411 * tau ^ 3.5 - 15.9618719 * tau ^ 4 + 1.80122502 * tau ^ 7.5))
        If Psat >= P Then Return False
        ' Liquid water's molar volume, 1.807E-05 m3/mol, against R T.
        Dim fPoynting = Math.Exp(0.00001807 * (P - Psat) * 1000.0# / (8.314462618 * T))
        SetWetAmounts(calc, relHumidity * Psat * fPoynting / P)
        Return True
    End Function

    ''' <summary>
    ''' Applies the Lite speed parameters, then adds water at RH (a fraction) times the saturated
    ''' content from the Antoine equation, capped at 100 %.
    ''' </summary>
    Public Sub SetMixtureToAirSatContLite(calc As SFAStreamCalculator.SFAStreamCalculator, relHumidity As Double, temperature As Double, pressure As Double)
        calc.NumericalParameters.ConvergenceCriterion = ConvergenceCriterion
        calc.NumericalParameters.IterationMaximumNumber = IterationMaximumNumber
        calc.NumericalParameters.MinimumGasPercent = MinimumGasPercent
        Dim tC = ucATMPress.Convert(temperature, UnitConversion.UnitTypeEnum.TypeTemperature, "° F", "° C")
        Dim PmmHg = ucATMPress.Convert(pressure + ucATMPress.ReturnValue, UnitConversion.UnitTypeEnum.TypePressure, "psiA", "atm") * 760.0#
        Dim PsatmmHg = 10.0# ^ (8.07131 - 1730.63 / (233.426 + tC))
        SetWetAmounts(calc, Math.Min(100.0#, relHumidity * 100.0# * PsatmmHg / PmmHg))
    End Sub

    ''' <summary>
    ''' The saved dry amounts, without any saved water, scaled to 100 less the water percent, the
    ''' water appended.
    ''' </summary>
    Private Sub SetWetAmounts(calc As SFAStreamCalculator.SFAStreamCalculator, waterPercent As Double)
        Dim fDry = sCompoundVals.Split(","c).Select(Function(s) Double.Parse(s, CultureInfo.InvariantCulture)).ToList()
        If Not bCompoundsIsDry Then fDry.RemoveAt(fDry.Count - 1)
        Dim fDryTotal = fDry.Sum()
        Dim fAmounts = fDry.Select(Function(v) v * (100.0# - waterPercent) / fDryTotal)
        calc.SetWetCompoundAmounts(String.Join(",", fAmounts.Concat({waterPercent}).Select(Function(v) v.ToString("R", CultureInfo.InvariantCulture))))
    End Sub

End Class
