' Stand-in for the SFAStreamCalculator gas-property library: a small Peng-Robinson equation of
' state with van der Waals mixing, a water drop-out flash and the gas-phase properties that the
' program reads. Pressures are in atm and temperatures in K.
Namespace SFAStreamCalculator

    Public Class NumericalParameters
        Public Property NormalizationThreshold As Double = 0.01
        Public Property ConvergenceCriterion As Double = 0.0000000001
        Public Property IterationMaximumNumber As Integer = 200
        Public Property MinimumGasPercent As Double = 0.1
    End Class

    Public Class SFAStreamCalculator

        Private Const R As Double = 8.314462618
        Private Const PaPerAtm As Double = 101325.0#
        Private Const Water As String = "WATER"
        Private Shared ReadOnly Sqrt2 As Double = Math.Sqrt(2.0#)

        ' One entry per compound of the data file: ID, molar mass (g/mol), Tc (K), Pc (bar),
        ' acentric factor and the ideal-gas Cp coefficients A + B T + C T^2 + D T^3 (J/mol/K).
        Private sIDs As New List(Of String)
        Private fConst As New List(Of Double())
        Private fFeed As Double()
        Private fGas As Double()

        Public Property FlashIsLLV As Boolean
        Public Property NumericalParameters As New Global.SFAStreamCalculator.NumericalParameters
        Public Property CalculationPressure As Double
        Public Property CalculationTemperature As Double

        ''' <summary>
        ''' Reads the compound data file. Every compound but water is a dry compound, in file order.
        ''' </summary>
        Public Sub SetDryCompoundIDs(file As String)
            sIDs.Clear() : fConst.Clear()
            For Each sLine In System.IO.File.ReadAllLines(file)
                Dim sParts = sLine.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If sParts.Length < 9 OrElse sParts(0).StartsWith("#") Then Continue For
                sIDs.Add(sParts(0).ToUpperInvariant())
                fConst.Add(sParts.Skip(1).Select(Function(s) Double.Parse(s, CultureInfo.InvariantCulture)).ToArray())
            Next
            ' Water goes last, so the dry compounds keep their order in front of it.
            Dim iWater = sIDs.IndexOf(Water)
            If iWater < 0 Then Throw New InvalidDataException("The compound data file has no " & Water & ".")
            sIDs.Add(Water) : fConst.Add(fConst(iWater))
            sIDs.RemoveAt(iWater) : fConst.RemoveAt(iWater)
        End Sub

        Public Sub SetDryCompoundAmounts(values As String)
            SetAmounts(values, False)
        End Sub

        ''' <summary>
        ''' Takes the dry amounts, or the dry amounts and the water as one more value.
        ''' </summary>
        Public Sub SetWetCompoundAmounts(values As String)
            SetAmounts(values, True)
        End Sub

        Private Sub SetAmounts(values As String, bWet As Boolean)
            Dim fValues = values.Split(","c).Select(Function(s) Double.Parse(s, CultureInfo.InvariantCulture)).ToList()
            Dim iDry = sIDs.Count - 1
            If fValues.Count <> iDry AndAlso Not (bWet AndAlso fValues.Count = iDry + 1) Then
                Throw New ArgumentException("Expected " & iDry & " compound amounts, got " & fValues.Count & ".")
            End If
            If fValues.Count = iDry Then fValues.Add(0.0#)
            Dim fTotal = fValues.Sum()
            If Math.Abs(fTotal - 100.0#) > NumericalParameters.NormalizationThreshold Then
                Throw New ArgumentException("The compound amounts add up to " & fTotal & " %, not 100 %.")
            End If
            fFeed = fValues.Select(Function(v) v / fTotal).ToArray()
            fGas = Nothing
        End Sub

        ''' <summary>
        ''' Flashes the feed. With FlashIsLLV, water beyond what the gas holds at saturation drops
        ''' out as free water.
        ''' </summary>
        Public Sub TPFlash()
            If fFeed Is Nothing Then Throw New InvalidOperationException("No compound amounts are set.")
            Dim iW = fFeed.Length - 1
            Dim fYSat = WaterVapourPressure(CalculationTemperature) / CalculationPressure
            Dim fGasFraction = 1.0#
            If FlashIsLLV AndAlso fFeed(iW) > fYSat Then fGasFraction = (1.0# - fFeed(iW)) / (1.0# - fYSat)
            If fGasFraction * 100.0# < NumericalParameters.MinimumGasPercent Then
                Throw New InvalidOperationException("Less than " & NumericalParameters.MinimumGasPercent & " % of the feed is gas.")
            End If
            fGas = fFeed.Select(Function(z) z / fGasFraction).ToArray()
            If fGasFraction < 1.0# Then fGas(iW) = fYSat
        End Sub

        ''' <summary>
        ''' Lee-Kesler vapour pressure of water from its critical constants, in atm; above the
        ''' critical temperature water cannot condense.
        ''' </summary>
        Private Function WaterVapourPressure(T As Double) As Double
            Dim c = fConst(fConst.Count - 1)
            Dim Tr = T / c(1)
            If Tr >= 1.0# Then Return Double.PositiveInfinity
            Dim f0 = 5.92714 - 6.09648 / Tr - 1.28862 * Math.Log(Tr) + 0.169347 * Tr ^ 6
            Dim f1 = 15.2518 - 15.6875 / Tr - 13.4721 * Math.Log(Tr) + 0.43577 * Tr ^ 6
            Return c(2) * 100000.0# / PaPerAtm * Math.Exp(f0 + c(3) * f1)
        End Function

        Private Function Gas() As Double()
            If fGas Is Nothing Then Throw New InvalidOperationException("Run TPFlash first.")
            Return fGas
        End Function

        ''' <summary>
        ''' Mixture a (Pa m6/mol2) and b (m3/mol) at temperature T.
        ''' </summary>
        Private Sub MixtureAB(T As Double, ByRef a As Double, ByRef b As Double)
            Dim y = Gas()
            Dim ai(y.Length - 1) As Double
            a = 0.0# : b = 0.0#
            For i = 0 To y.Length - 1
                Dim c = fConst(i)
                Dim Pc = c(2) * 100000.0#
                Dim kappa = 0.37464 + 1.54226 * c(3) - 0.26992 * c(3) ^ 2
                ai(i) = 0.45724 * (R * c(1)) ^ 2 / Pc * (1.0# + kappa * (1.0# - Math.Sqrt(T / c(1)))) ^ 2
                b += y(i) * 0.0778 * R * c(1) / Pc
            Next
            For i = 0 To y.Length - 1
                For j = 0 To y.Length - 1
                    a += y(i) * y(j) * Math.Sqrt(ai(i) * ai(j))
                Next
            Next
        End Sub

        Private Function MixtureA(T As Double) As Double
            Dim a, b As Double
            MixtureAB(T, a, b)
            Return a
        End Function

        Private Function MixtureDaDT(T As Double) As Double
            Return (MixtureA(T + 0.01) - MixtureA(T - 0.01)) / 0.02
        End Function

        ''' <summary>
        ''' The gas root of the cubic, by Newton steps from 1 + B, above every root.
        ''' </summary>
        Private Function Compressibility(T As Double, P As Double) As Double
            Dim a, b As Double
            MixtureAB(T, a, b)
            Dim AA = a * P * PaPerAtm / (R * T) ^ 2
            Dim BB = b * P * PaPerAtm / (R * T)
            Dim Z = 1.0# + BB
            For i = 1 To NumericalParameters.IterationMaximumNumber
                Dim f = Z ^ 3 - (1.0# - BB) * Z ^ 2 + (AA - 3.0# * BB ^ 2 - 2.0# * BB) * Z - (AA * BB - BB ^ 2 - BB ^ 3)
                Dim df = 3.0# * Z ^ 2 - 2.0# * (1.0# - BB) * Z + (AA - 3.0# * BB ^ 2 - 2.0# * BB)
                Dim dZ = f / df
                Z -= dZ
                If Math.Abs(dZ) < NumericalParameters.ConvergenceCriterion Then Return Z
            Next
            Throw New InvalidOperationException("The compressibility did not converge in " & NumericalParameters.IterationMaximumNumber & " iterations.")
        End Function

        Private Function MolarMass() As Double
            Dim y = Gas()
            Return Enumerable.Range(0, y.Length).Sum(Function(i) y(i) * fConst(i)(0))
        End Function

        Private Function IdealCp(T As Double) As Double
            Dim y = Gas()
            Return Enumerable.Range(0, y.Length).Sum(Function(i) y(i) * (fConst(i)(4) + fConst(i)(5) * T + fConst(i)(6) * T ^ 2 + fConst(i)(7) * T ^ 3))
        End Function

        ''' <summary>
        ''' Entropy (J/mol/K) against an ideal gas at 298.15 K and 1 atm, mixing term left out.
        ''' </summary>
        Private Function Entropy(T As Double, P As Double) As Double
            Dim y = Gas()
            Const T0 As Double = 298.15
            Dim S = -R * Math.Log(P)
            For i = 0 To y.Length - 1
                Dim c = fConst(i)
                S += y(i) * (c(4) * Math.Log(T / T0) + c(5) * (T - T0) + c(6) / 2.0# * (T ^ 2 - T0 ^ 2) + c(7) / 3.0# * (T ^ 3 - T0 ^ 3))
            Next
            Dim a, b As Double
            MixtureAB(T, a, b)
            Dim dadT = MixtureDaDT(T)
            Dim Z = Compressibility(T, P)
            Dim BB = b * P * PaPerAtm / (R * T)
            Return S + R * Math.Log(Z - BB) + dadT / (2.0# * Sqrt2 * b) * Math.Log((Z + (1.0# + Sqrt2) * BB) / (Z + (1.0# - Sqrt2) * BB))
        End Function

        ''' <summary>
        ''' Cp and Cv (J/mol/K) at T and P, from the ideal-gas Cp and the equation's departure terms,
        ''' with the molar volume (m3/mol) and (dP/dv) at constant T.
        ''' </summary>
        Private Sub HeatCapacities(T As Double, P As Double, ByRef Cp As Double, ByRef Cv As Double, ByRef v As Double, ByRef dPdv As Double)
            Dim a, b As Double
            MixtureAB(T, a, b)
            v = Compressibility(T, P) * R * T / (P * PaPerAtm)
            Dim d2adT2 = (MixtureA(T + 0.5) - 2.0# * a + MixtureA(T - 0.5)) / 0.25
            Dim dadT = MixtureDaDT(T)
            Dim den = v ^ 2 + 2.0# * b * v - b ^ 2
            Dim dPdT = R / (v - b) - dadT / den
            dPdv = -R * T / (v - b) ^ 2 + a * (2.0# * v + 2.0# * b) / den ^ 2
            Cv = IdealCp(T) - R + T * d2adT2 / (2.0# * Sqrt2 * b) * Math.Log((v + (1.0# + Sqrt2) * b) / (v + (1.0# - Sqrt2) * b))
            Cp = Cv - T * dPdT ^ 2 / dPdv
        End Sub

        Public ReadOnly Property GasCompressibilityFactor As Double
            Get
                Return Compressibility(CalculationTemperature, CalculationPressure)
            End Get
        End Property

        Public ReadOnly Property GasCpCvRatio As Double
            Get
                Dim Cp, Cv, v, dPdv As Double
                HeatCapacities(CalculationTemperature, CalculationPressure, Cp, Cv, v, dPdv)
                Return Cp / Cv
            End Get
        End Property

        ''' <summary>
        ''' Gas density in g/cm3.
        ''' </summary>
        Public ReadOnly Property GasDensity As Double
            Get
                Return Density(CalculationTemperature, CalculationPressure)
            End Get
        End Property

        Private Function Density(T As Double, P As Double) As Double
            Return P * PaPerAtm * MolarMass() / (Compressibility(T, P) * R * T) / 1000000.0#
        End Function

        ''' <summary>
        ''' Speed of sound in m/s.
        ''' </summary>
        Public ReadOnly Property GasSoundSpeed As Double
            Get
                Dim Cp, Cv, v, dPdv As Double
                HeatCapacities(CalculationTemperature, CalculationPressure, Cp, Cv, v, dPdv)
                Return Math.Sqrt(-v ^ 2 * dPdv * Cp / Cv / (MolarMass() / 1000.0#))
            End Get
        End Property

        ''' <summary>
        ''' The isentropic exponent between the flash point and pressure p2 (atm):
        ''' n = ln(p2/p1) / ln(rho2/rho1), with state 2 at the same entropy.
        ''' </summary>
        Public Function GasN(p2 As Double) As Double
            Dim T1 = CalculationTemperature, p1 = CalculationPressure
            Dim S1 = Entropy(T1, p1)
            Dim T2 = T1
            For i = 1 To NumericalParameters.IterationMaximumNumber
                Dim Cp, Cv, v, dPdv As Double
                HeatCapacities(T2, p2, Cp, Cv, v, dPdv)
                Dim dT = (Entropy(T2, p2) - S1) / (Cp / T2)
                T2 -= dT
                If Math.Abs(dT / T2) < NumericalParameters.ConvergenceCriterion Then
                    Return Math.Log(p2 / p1) / Math.Log(Density(T2, p2) / Density(T1, p1))
                End If
            Next
            Throw New InvalidOperationException("The isentropic state did not converge in " & NumericalParameters.IterationMaximumNumber & " iterations.")
        End Function

    End Class

End Namespace
