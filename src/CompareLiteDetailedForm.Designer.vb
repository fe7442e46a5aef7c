<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompareLiteDetailedForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompareLiteDetailedForm))
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ucMaxTemp = New UnitConversion.UnitConvert()
        Me.ucMinTemp = New UnitConversion.UnitConvert()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ucMaxPress = New UnitConversion.UnitConvert()
        Me.ucMinPress = New UnitConversion.UnitConvert()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNumPoints = New System.Windows.Forms.ComboBox()
        Me.txtReport1 = New System.Windows.Forms.TextBox()
        Me.txtReport2 = New System.Windows.Forms.TextBox()
        Me.cmdRawData = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(202, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 16)
        Me.Label10.TabIndex = 600
        Me.Label10.Text = "Pressure"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(49, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 16)
        Me.Label9.TabIndex = 599
        Me.Label9.Text = "Temperature"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ucMaxTemp
        '
        Me.ucMaxTemp.ActualText = "0.00"
        Me.ucMaxTemp.AtmPressure = 14.696!
        Me.ucMaxTemp.AutoAdjustMinMax = False
        Me.ucMaxTemp.BackColor = System.Drawing.Color.Transparent
        Me.ucMaxTemp.BasePressurePSIA = 14.696!
        Me.ucMaxTemp.BaseTemperatureR = 519.67!
        Me.ucMaxTemp.BaseZ = 0.9971!
        Me.ucMaxTemp.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMaxTemp.Density_g_cm3 = 1.0!
        Me.ucMaxTemp.DisplayUnit = "° F"
        Me.ucMaxTemp.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeTemperature
        Me.ucMaxTemp.DisplayValue = 0.0!
        Me.ucMaxTemp.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMaxTemp.FormatNumber = "######0.00"
        Me.ucMaxTemp.HideRightSide = False
        Me.ucMaxTemp.HideSlider = True
        Me.ucMaxTemp.HideTooltipOnTextbox = False
        Me.ucMaxTemp.Location = New System.Drawing.Point(66, 54)
        Me.ucMaxTemp.LockedUnitBackColor = System.Drawing.Color.Empty
        Me.ucMaxTemp.LockText = False
        Me.ucMaxTemp.LockUnits = True
        Me.ucMaxTemp.Margin = New System.Windows.Forms.Padding(0)
        Me.ucMaxTemp.Max = 20000.0!
        Me.ucMaxTemp.Min = -99999.0!
        Me.ucMaxTemp.MoleWeight = 16.94745!
        Me.ucMaxTemp.Name = "ucMaxTemp"
        Me.ucMaxTemp.Redraw = True
        Me.ucMaxTemp.ReturnUnit = "° F"
        Me.ucMaxTemp.ReturnValue = 0.0!
        Me.ucMaxTemp.ScrollBarLargeChange = 100
        Me.ucMaxTemp.ScrollBarMax = 10099
        Me.ucMaxTemp.ScrollBarMin = 0
        Me.ucMaxTemp.ScrollBarSmallChange = 10
        Me.ucMaxTemp.ShowOnlyUnits = False
        Me.ucMaxTemp.Size = New System.Drawing.Size(130, 21)
        Me.ucMaxTemp.SpecificGravity = 0.585!
        Me.ucMaxTemp.SuppressMsgs = True
        Me.ucMaxTemp.TabIndex = 592
        Me.ucMaxTemp.TextBackColor = System.Drawing.Color.White
        Me.ucMaxTemp.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucMaxTemp.TextBoxWidth = CType(60, Long)
        Me.ucMaxTemp.TextForeColor = System.Drawing.Color.Black
        Me.ucMaxTemp.TurnsPerInch = 8.0!
        Me.ucMaxTemp.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucMaxTemp.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucMinTemp
        '
        Me.ucMinTemp.ActualText = "0.00"
        Me.ucMinTemp.AtmPressure = 14.696!
        Me.ucMinTemp.AutoAdjustMinMax = False
        Me.ucMinTemp.BackColor = System.Drawing.Color.Transparent
        Me.ucMinTemp.BasePressurePSIA = 14.696!
        Me.ucMinTemp.BaseTemperatureR = 519.67!
        Me.ucMinTemp.BaseZ = 0.9971!
        Me.ucMinTemp.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMinTemp.Density_g_cm3 = 1.0!
        Me.ucMinTemp.DisplayUnit = "° F"
        Me.ucMinTemp.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeTemperature
        Me.ucMinTemp.DisplayValue = 0.0!
        Me.ucMinTemp.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMinTemp.FormatNumber = "######0.00"
        Me.ucMinTemp.HideRightSide = False
        Me.ucMinTemp.HideSlider = True
        Me.ucMinTemp.HideTooltipOnTextbox = False
        Me.ucMinTemp.Location = New System.Drawing.Point(66, 24)
        Me.ucMinTemp.LockedUnitBackColor = System.Drawing.Color.Empty
        Me.ucMinTemp.LockText = False
        Me.ucMinTemp.LockUnits = True
        Me.ucMinTemp.Margin = New System.Windows.Forms.Padding(0)
        Me.ucMinTemp.Max = 20000.0!
        Me.ucMinTemp.Min = -99999.0!
        Me.ucMinTemp.MoleWeight = 16.94745!
        Me.ucMinTemp.Name = "ucMinTemp"
        Me.ucMinTemp.Redraw = True
        Me.ucMinTemp.ReturnUnit = "° F"
        Me.ucMinTemp.ReturnValue = 0.0!
        Me.ucMinTemp.ScrollBarLargeChange = 100
        Me.ucMinTemp.ScrollBarMax = 10099
        Me.ucMinTemp.ScrollBarMin = 0
        Me.ucMinTemp.ScrollBarSmallChange = 10
        Me.ucMinTemp.ShowOnlyUnits = False
        Me.ucMinTemp.Size = New System.Drawing.Size(130, 21)
        Me.ucMinTemp.SpecificGravity = 0.585!
        Me.ucMinTemp.SuppressMsgs = True
        Me.ucMinTemp.TabIndex = 591
        Me.ucMinTemp.TextBackColor = System.Drawing.Color.White
        Me.ucMinTemp.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucMinTemp.TextBoxWidth = CType(60, Long)
        Me.ucMinTemp.TextForeColor = System.Drawing.Color.Black
        Me.ucMinTemp.TurnsPerInch = 8.0!
        Me.ucMinTemp.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucMinTemp.UnitsForeColor = System.Drawing.Color.Black
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(186, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 16)
        Me.Label6.TabIndex = 598
        Me.Label6.Text = "Max:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(186, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 16)
        Me.Label7.TabIndex = 597
        Me.Label7.Text = "Min:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(21, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 596
        Me.Label1.Text = "Max:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(21, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 16)
        Me.Label4.TabIndex = 595
        Me.Label4.Text = "Min:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ucMaxPress
        '
        Me.ucMaxPress.ActualText = "0.00"
        Me.ucMaxPress.AtmPressure = 14.696!
        Me.ucMaxPress.AutoAdjustMinMax = False
        Me.ucMaxPress.BackColor = System.Drawing.Color.Transparent
        Me.ucMaxPress.BasePressurePSIA = 14.696!
        Me.ucMaxPress.BaseTemperatureR = 519.67!
        Me.ucMaxPress.BaseZ = 0.9971!
        Me.ucMaxPress.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMaxPress.Density_g_cm3 = 1.0!
        Me.ucMaxPress.DisplayUnit = "psiG"
        Me.ucMaxPress.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucMaxPress.DisplayValue = 0.0!
        Me.ucMaxPress.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMaxPress.FormatNumber = "######0.00"
        Me.ucMaxPress.HideRightSide = False
        Me.ucMaxPress.HideSlider = True
        Me.ucMaxPress.HideTooltipOnTextbox = False
        Me.ucMaxPress.Location = New System.Drawing.Point(231, 54)
        Me.ucMaxPress.LockedUnitBackColor = System.Drawing.Color.Empty
        Me.ucMaxPress.LockText = False
        Me.ucMaxPress.LockUnits = True
        Me.ucMaxPress.Margin = New System.Windows.Forms.Padding(0)
        Me.ucMaxPress.Max = 20000.0!
        Me.ucMaxPress.Min = -99999.0!
        Me.ucMaxPress.MoleWeight = 16.94745!
        Me.ucMaxPress.Name = "ucMaxPress"
        Me.ucMaxPress.Redraw = True
        Me.ucMaxPress.ReturnUnit = "psiG"
        Me.ucMaxPress.ReturnValue = 0.0!
        Me.ucMaxPress.ScrollBarLargeChange = 100
        Me.ucMaxPress.ScrollBarMax = 10099
        Me.ucMaxPress.ScrollBarMin = 0
        Me.ucMaxPress.ScrollBarSmallChange = 10
        Me.ucMaxPress.ShowOnlyUnits = False
        Me.ucMaxPress.Size = New System.Drawing.Size(130, 21)
        Me.ucMaxPress.SpecificGravity = 0.585!
        Me.ucMaxPress.SuppressMsgs = True
        Me.ucMaxPress.TabIndex = 594
        Me.ucMaxPress.TextBackColor = System.Drawing.Color.White
        Me.ucMaxPress.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucMaxPress.TextBoxWidth = CType(60, Long)
        Me.ucMaxPress.TextForeColor = System.Drawing.Color.Black
        Me.ucMaxPress.TurnsPerInch = 8.0!
        Me.ucMaxPress.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucMaxPress.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucMinPress
        '
        Me.ucMinPress.ActualText = "0.00"
        Me.ucMinPress.AtmPressure = 14.696!
        Me.ucMinPress.AutoAdjustMinMax = False
        Me.ucMinPress.BackColor = System.Drawing.Color.Transparent
        Me.ucMinPress.BasePressurePSIA = 14.696!
        Me.ucMinPress.BaseTemperatureR = 519.67!
        Me.ucMinPress.BaseZ = 0.9971!
        Me.ucMinPress.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMinPress.Density_g_cm3 = 1.0!
        Me.ucMinPress.DisplayUnit = "psiG"
        Me.ucMinPress.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucMinPress.DisplayValue = 0.0!
        Me.ucMinPress.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMinPress.FormatNumber = "######0.00"
        Me.ucMinPress.HideRightSide = False
        Me.ucMinPress.HideSlider = True
        Me.ucMinPress.HideTooltipOnTextbox = False
        Me.ucMinPress.Location = New System.Drawing.Point(231, 24)
        Me.ucMinPress.LockedUnitBackColor = System.Drawing.Color.Empty
        Me.ucMinPress.LockText = False
        Me.ucMinPress.LockUnits = True
        Me.ucMinPress.Margin = New System.Windows.Forms.Padding(0)
        Me.ucMinPress.Max = 20000.0!
        Me.ucMinPress.Min = -99999.0!
        Me.ucMinPress.MoleWeight = 16.94745!
        Me.ucMinPress.Name = "ucMinPress"
        Me.ucMinPress.Redraw = True
        Me.ucMinPress.ReturnUnit = "psiG"
        Me.ucMinPress.ReturnValue = 0.0!
        Me.ucMinPress.ScrollBarLargeChange = 100
        Me.ucMinPress.ScrollBarMax = 10099
        Me.ucMinPress.ScrollBarMin = 0
        Me.ucMinPress.ScrollBarSmallChange = 10
        Me.ucMinPress.ShowOnlyUnits = False
        Me.ucMinPress.Size = New System.Drawing.Size(130, 21)
        Me.ucMinPress.SpecificGravity = 0.585!
        Me.ucMinPress.SuppressMsgs = True
        Me.ucMinPress.TabIndex = 593
        Me.ucMinPress.TextBackColor = System.Drawing.Color.White
        Me.ucMinPress.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucMinPress.TextBoxWidth = CType(60, Long)
        Me.ucMinPress.TextForeColor = System.Drawing.Color.Black
        Me.ucMinPress.TurnsPerInch = 8.0!
        Me.ucMinPress.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucMinPress.UnitsForeColor = System.Drawing.Color.Black
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(537, 47)
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(167, 23)
        Me.ProgressBar1.TabIndex = 602
        Me.ProgressBar1.Visible = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdUpdate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdUpdate.Location = New System.Drawing.Point(537, 4)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(167, 38)
        Me.cmdUpdate.TabIndex = 601
        Me.cmdUpdate.Text = "Compare"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(385, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 16)
        Me.Label2.TabIndex = 604
        Me.Label2.Text = "Number of Test Points"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbNumPoints
        '
        Me.cmbNumPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNumPoints.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbNumPoints.FormattingEnabled = True
        Me.cmbNumPoints.Items.AddRange(New Object() {"100", "1000", "10000"})
        Me.cmbNumPoints.Location = New System.Drawing.Point(388, 21)
        Me.cmbNumPoints.Name = "cmbNumPoints"
        Me.cmbNumPoints.Size = New System.Drawing.Size(114, 21)
        Me.cmbNumPoints.TabIndex = 603
        '
        'txtReport1
        '
        Me.txtReport1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReport1.Location = New System.Drawing.Point(12, 120)
        Me.txtReport1.Multiline = True
        Me.txtReport1.Name = "txtReport1"
        Me.txtReport1.ReadOnly = True
        Me.txtReport1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtReport1.Size = New System.Drawing.Size(490, 392)
        Me.txtReport1.TabIndex = 606
        '
        'txtReport2
        '
        Me.txtReport2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReport2.Location = New System.Drawing.Point(508, 120)
        Me.txtReport2.Multiline = True
        Me.txtReport2.Name = "txtReport2"
        Me.txtReport2.ReadOnly = True
        Me.txtReport2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtReport2.Size = New System.Drawing.Size(490, 392)
        Me.txtReport2.TabIndex = 607
        '
        'cmdRawData
        '
        Me.cmdRawData.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdRawData.Enabled = False
        Me.cmdRawData.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRawData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdRawData.Location = New System.Drawing.Point(710, 4)
        Me.cmdRawData.Name = "cmdRawData"
        Me.cmdRawData.Size = New System.Drawing.Size(167, 38)
        Me.cmdRawData.TabIndex = 608
        Me.cmdRawData.Text = "Copy Raw Data"
        Me.ToolTip1.SetToolTip(Me.cmdRawData, "Copies data and results used for reports in a spreadsheet friendly format.")
        Me.cmdRawData.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(12, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(986, 29)
        Me.Label3.TabIndex = 609
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'CompareLiteDetailedForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1011, 524)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdRawData)
        Me.Controls.Add(Me.txtReport2)
        Me.Controls.Add(Me.txtReport1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbNumPoints)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ucMaxTemp)
        Me.Controls.Add(Me.ucMinTemp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ucMaxPress)
        Me.Controls.Add(Me.ucMinPress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompareLitevsDetailed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compare Lite vs. Detailed"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ucMaxTemp As UnitConversion.UnitConvert
    Friend WithEvents ucMinTemp As UnitConversion.UnitConvert
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucMaxPress As UnitConversion.UnitConvert
    Friend WithEvents ucMinPress As UnitConversion.UnitConvert
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNumPoints As System.Windows.Forms.ComboBox
    Friend WithEvents txtReport1 As System.Windows.Forms.TextBox
    Friend WithEvents txtReport2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdRawData As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
