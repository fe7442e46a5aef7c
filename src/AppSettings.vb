''' <summary>
''' The saved units, compare ranges and gas composition.
''' </summary>
Public Module AppSettings

    Public sTemperatureUnit As String = "° F"
    Public sPressureUnit As String = "psiG"

    ' Compare ranges in °F and psiG.
    Public fTempMin As Double = 40.0#
    Public fTempMax As Double = 300.0#
    Public fPressMin As Double = 0.0#
    Public fPressMax As Double = 1500.0#

    ' The compound data file shipped beside the exe, and the composition in mole %, in its order;
    ' when the compounds are not dry, the water's amount follows the dry ones.
    Public sFromComDBFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Compounds.txt")
    Public bCompoundsIsDry As Boolean = True
    Public sCompoundVals As String = "90,5,2,0.5,0.5,0.2,1,0.8"

    ''' <summary>
    ''' Gives the calculator the saved composition, as dry amounts or, with water last, as wet ones.
    ''' </summary>
    Public Sub SetNormalCompositionWithUnits(calc As SFAStreamCalculator.SFAStreamCalculator)
        If bCompoundsIsDry Then
            calc.SetDryCompoundAmounts(sCompoundVals)
        Else
            calc.SetWetCompoundAmounts(sCompoundVals)
        End If
    End Sub

End Module
