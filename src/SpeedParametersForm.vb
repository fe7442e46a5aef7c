Public Class SpeedParametersForm
    Private Sub SpeedParametersForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = MainForm.Icon

        'Load existing parameters
        Me.txtConvergenceCriterion.Text = ConvergenceCriterion
        Me.txtIterationMaxNumber.Text = IterationMaximumNumber
        Me.txtMinimumGasPercent.Text = MinimumGasPercent
    End Sub

    ''' <summary>
    ''' Globals are assigned first so the exported settings and SetLiteMode both see the new values.
    ''' </summary>
    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        'Store the input data into the correct variable
        ConvergenceCriterion = ConvertToDouble(Me.txtConvergenceCriterion.Text)
        ' CInt rounds half to even, so "50.5" becomes 50, and a value beyond Integer range throws
        ' OverflowException.
        IterationMaximumNumber = CInt(ConvertToDouble(Me.txtIterationMaxNumber.Text))
        MinimumGasPercent = ConvertToDouble(Me.txtMinimumGasPercent.Text)

        'Save variables in settings
        ExportSettings(SettingsGroup1)
        ExportSettings(SettingsGroup2)
        ExportSettings(SettingsGroup3)
        ExportSettings(SettingsGroup4)

        'Set the main form's Lite Mode
        MainForm.SetLiteMode()
    End Sub
End Class
