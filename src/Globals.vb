''' <summary>
''' Program-wide values and the settings file.
''' </summary>
Public Module Globals

    Public CryptoLicenseSetup As LogicNP.CryptoLicensing.CryptoLicense

    ' Speed parameters for Lite mode; SpeedParametersForm states these defaults.
    Public ConvergenceCriterion As Double = 0.000001
    Public IterationMaximumNumber As Integer = 50
    Public MinimumGasPercent As Double = 0.5

    ' The settings in four groups, each a list of the names of its variables here or in AppSettings.
    Public ReadOnly SettingsGroup1 As String() = {"sTemperatureUnit", "sPressureUnit"}
    Public ReadOnly SettingsGroup2 As String() = {"fTempMin", "fTempMax", "fPressMin", "fPressMax"}
    Public ReadOnly SettingsGroup3 As String() = {"sFromComDBFile", "bCompoundsIsDry", "sCompoundVals"}
    Public ReadOnly SettingsGroup4 As String() = {"ConvergenceCriterion", "IterationMaximumNumber", "MinimumGasPercent"}

    ''' <summary>
    ''' The number in the text, read the same in every culture; text that is not a number gives 0.
    ''' </summary>
    Public Function ConvertToDouble(text As String) As Double
        Dim fValue As Double
        If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, fValue) Then Return fValue
        Return 0.0#
    End Function

    ''' <summary>
    ''' A plain text file of name=value lines in the user's application-data folder.
    ''' </summary>
    Private Function SettingsFile() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "AppUi", "Settings.txt")
    End Function

    Private Function SettingField(name As String) As Reflection.FieldInfo
        Return If(GetType(AppSettings).GetField(name), GetType(Globals).GetField(name))
    End Function

    Private Function ReadSettings() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        If File.Exists(SettingsFile()) Then
            For Each sLine In File.ReadAllLines(SettingsFile())
                Dim i = sLine.IndexOf("="c)
                If i > 0 Then values(sLine.Substring(0, i)) = sLine.Substring(i + 1)
            Next
        End If
        Return values
    End Function

    ''' <summary>
    ''' Writes the group's values to the settings file, keeping those of the other groups.
    ''' </summary>
    Public Sub ExportSettings(group As String())
        Dim values = ReadSettings()
        For Each sName In group
            values(sName) = System.Convert.ToString(SettingField(sName).GetValue(Nothing), CultureInfo.InvariantCulture)
        Next
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile()))
        File.WriteAllLines(SettingsFile(), values.Select(Function(kv) kv.Key & "=" & kv.Value))
    End Sub

    ''' <summary>
    ''' Puts the saved values in force; a missing file leaves the defaults.
    ''' </summary>
    Public Sub ImportSettings()
        For Each kv In ReadSettings()
            Dim field = SettingField(kv.Key)
            If field IsNot Nothing Then field.SetValue(Nothing, System.Convert.ChangeType(kv.Value, field.FieldType, CultureInfo.InvariantCulture))
        Next
    End Sub

End Module
