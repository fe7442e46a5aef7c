' Stand-in for the UnitConversion library's unit text box: a text box for the value and a label
' for its unit. The unit arithmetic is handed to the UnitsNet package.
Imports UnitsNet
Imports UnitsNet.Units

Namespace UnitConversion

    Public Enum UnitTypeEnum
        TypeTemperature
        TypePressure
    End Enum

    Public Class UnitConvert
        Inherits UserControl

        Private WithEvents txtValue As New TextBox With {.Dock = DockStyle.Left}
        Private lblUnit As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        Private sAcceptedText As String = "0"
        Private sDisplayUnit As String = ""
        Private lTextBoxWidth As Long

        ''' <summary>
        ''' Unit names as the program writes them, without spaces and in upper case.
        ''' </summary>
        Private Shared ReadOnly Units As New Dictionary(Of String, [Enum]) From {
            {"°F", TemperatureUnit.DegreeFahrenheit}, {"DEGF", TemperatureUnit.DegreeFahrenheit},
            {"°C", TemperatureUnit.DegreeCelsius}, {"K", TemperatureUnit.Kelvin},
            {"PSIG", PressureUnit.PoundForcePerSquareInch}, {"PSIA", PressureUnit.PoundForcePerSquareInch},
            {"ATM", PressureUnit.Atmosphere}, {"KPA", PressureUnit.Kilopascal}}

        Public Sub New()
            Controls.Add(lblUnit)
            Controls.Add(txtValue)
        End Sub

        Public Property AtmPressure As Single = 14.696!
        Public Property Min As Single = -99999.0!
        Public Property Max As Single = 20000.0!
        Public Property SuppressMsgs As Boolean
        Public Property FormatNumber As String = "######0.00"
        Public Property DisplayUnitType As UnitTypeEnum
        Public Property ReturnUnit As String = ""

        ' These only style the real control; the stand-in keeps them.
        Public Property AutoAdjustMinMax As Boolean
        Public Property BasePressurePSIA As Single
        Public Property BaseTemperatureR As Single
        Public Property BaseZ As Single
        Public Property ControlFont As Font
        Public Property Density_g_cm3 As Single
        Public Property DisplayValue As Single
        Public Property HideRightSide As Boolean
        Public Property HideSlider As Boolean
        Public Property HideTooltipOnTextbox As Boolean
        Public Property LockedUnitBackColor As Color
        Public Property LockText As Boolean
        Public Property LockUnits As Boolean
        Public Property MoleWeight As Single
        Public Property Redraw As Boolean
        Public Property ScrollBarLargeChange As Integer
        Public Property ScrollBarMax As Integer
        Public Property ScrollBarMin As Integer
        Public Property ScrollBarSmallChange As Integer
        Public Property ShowOnlyUnits As Boolean
        Public Property SpecificGravity As Single
        Public Property TurnsPerInch As Single

        Public Property ActualText As String
            Get
                Return txtValue.Text
            End Get
            Set(value As String)
                txtValue.Text = value
                sAcceptedText = value
            End Set
        End Property

        Public Property DisplayUnit As String
            Get
                Return sDisplayUnit
            End Get
            Set(value As String)
                sDisplayUnit = value
                lblUnit.Text = value
            End Set
        End Property

        Public Property TextBoxWidth As Long
            Get
                Return lTextBoxWidth
            End Get
            Set(value As Long)
                lTextBoxWidth = value
                txtValue.Width = CInt(value)
            End Set
        End Property

        Public Property TextBackColor As Color
            Get
                Return txtValue.BackColor
            End Get
            Set(value As Color)
                txtValue.BackColor = value
            End Set
        End Property

        Public Property TextForeColor As Color
            Get
                Return txtValue.ForeColor
            End Get
            Set(value As Color)
                txtValue.ForeColor = value
            End Set
        End Property

        Public Property TextBoxBorderStyle As BorderStyle
            Get
                Return txtValue.BorderStyle
            End Get
            Set(value As BorderStyle)
                txtValue.BorderStyle = value
            End Set
        End Property

        Public Property UnitsBackColor As Color
            Get
                Return lblUnit.BackColor
            End Get
            Set(value As Color)
                lblUnit.BackColor = value
            End Set
        End Property

        Public Property UnitsForeColor As Color
            Get
                Return lblUnit.ForeColor
            End Get
            Set(value As Color)
                lblUnit.ForeColor = value
            End Set
        End Property

        ''' <summary>
        ''' The last accepted value, converted from DisplayUnit to ReturnUnit.
        ''' </summary>
        Public Property ReturnValue As Single
            Get
                Return CSng(Convert(Double.Parse(sAcceptedText, CultureInfo.InvariantCulture), DisplayUnitType, DisplayUnit, ReturnUnit))
            End Get
            Set(value As Single)
                ActualText = Convert(value, DisplayUnitType, ReturnUnit, DisplayUnit).ToString(FormatNumber, CultureInfo.InvariantCulture)
            End Set
        End Property

        Private Sub txtValue_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
            Dim fValue As Double
            If Double.TryParse(txtValue.Text, NumberStyles.Float, CultureInfo.InvariantCulture, fValue) Then
                Dim fReturn As Double = Convert(fValue, DisplayUnitType, DisplayUnit, ReturnUnit)
                If fReturn >= Min AndAlso fReturn <= Max Then
                    sAcceptedText = txtValue.Text
                    Return
                End If
            End If
            If Not SuppressMsgs Then
                MsgBox("The value must be a number from " & Min & " to " & Max & " " & ReturnUnit & ".", MsgBoxStyle.Exclamation)
            End If
            txtValue.Text = sAcceptedText
        End Sub

        ''' <summary>
        ''' Converts between the named units; gauge pressure (psiG) is taken against AtmPressure (psiA).
        ''' </summary>
        Public Function Convert(value As Double, unitType As UnitTypeEnum, fromUnit As String, toUnit As String) As Double
            If IsGauge(fromUnit) Then value += AtmPressure
            Dim fResult As Double = UnitConverter.Convert(value, UnitOf(fromUnit), UnitOf(toUnit))
            If IsGauge(toUnit) Then fResult -= AtmPressure
            Return fResult
        End Function

        Private Shared Function UnitOf(unit As String) As [Enum]
            Return Units(unit.Replace(" ", "").ToUpperInvariant())
        End Function

        Private Shared Function IsGauge(unit As String) As Boolean
            Return String.Equals(unit, "psiG", StringComparison.OrdinalIgnoreCase)
        End Function

    End Class

End Namespace
