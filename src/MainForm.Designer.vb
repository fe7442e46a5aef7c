<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompareLiteDetailed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpeedParameters = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ucATMPress = New UnitConversion.UnitConvert()
        Me.grpMethod = New System.Windows.Forms.GroupBox()
        Me.optDetailed = New System.Windows.Forms.RadioButton()
        Me.optLite = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbRelHumidity = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1.SuspendLayout()
        Me.grpMethod.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTools})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(384, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCompareLiteDetailed, Me.mnuSpeedParameters})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        '
        'mnuCompareLiteDetailed
        '
        Me.mnuCompareLiteDetailed.Name = "mnuCompareLiteDetailed"
        Me.mnuCompareLiteDetailed.Text = "&Compare Lite vs. Detailed..."
        '
        'mnuSpeedParameters
        '
        Me.mnuSpeedParameters.Name = "mnuSpeedParameters"
        Me.mnuSpeedParameters.Text = "Set &Speed Parameters for Lite Mode..."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Atmospheric Pressure"
        '
        'ucATMPress
        '
        Me.ucATMPress.DisplayUnit = "psiA"
        Me.ucATMPress.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucATMPress.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucATMPress.FormatNumber = "######0.000"
        Me.ucATMPress.Location = New System.Drawing.Point(170, 37)
        Me.ucATMPress.Max = 30.0!
        Me.ucATMPress.Min = 1.0!
        Me.ucATMPress.Name = "ucATMPress"
        Me.ucATMPress.ReturnUnit = "psiA"
        Me.ucATMPress.ReturnValue = 14.696!
        Me.ucATMPress.Size = New System.Drawing.Size(130, 21)
        Me.ucATMPress.TabIndex = 2
        Me.ucATMPress.TextBoxWidth = CType(60, Long)
        Me.ucATMPress.UnitsBackColor = System.Drawing.Color.PeachPuff
        '
        'grpMethod
        '
        Me.grpMethod.Controls.Add(Me.optDetailed)
        Me.grpMethod.Controls.Add(Me.optLite)
        Me.grpMethod.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpMethod.Location = New System.Drawing.Point(12, 70)
        Me.grpMethod.Name = "grpMethod"
        Me.grpMethod.Size = New System.Drawing.Size(288, 48)
        Me.grpMethod.TabIndex = 3
        Me.grpMethod.TabStop = False
        Me.grpMethod.Text = "Calculation Method"
        '
        'optDetailed
        '
        Me.optDetailed.Checked = True
        Me.optDetailed.Location = New System.Drawing.Point(12, 20)
        Me.optDetailed.Name = "optDetailed"
        Me.optDetailed.Size = New System.Drawing.Size(100, 20)
        Me.optDetailed.TabIndex = 0
        Me.optDetailed.TabStop = True
        Me.optDetailed.Text = "Detailed"
        '
        'optLite
        '
        Me.optLite.Location = New System.Drawing.Point(150, 20)
        Me.optLite.Name = "optLite"
        Me.optLite.Size = New System.Drawing.Size(100, 20)
        Me.optLite.TabIndex = 1
        Me.optLite.Text = "Lite"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(12, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Relative Humidity (%)"
        '
        'cmbRelHumidity
        '
        Me.cmbRelHumidity.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbRelHumidity.Location = New System.Drawing.Point(170, 130)
        Me.cmbRelHumidity.Name = "cmbRelHumidity"
        Me.cmbRelHumidity.Size = New System.Drawing.Size(130, 21)
        Me.cmbRelHumidity.TabIndex = 5
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(384, 171)
        Me.Controls.Add(Me.cmbRelHumidity)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grpMethod)
        Me.Controls.Add(Me.ucATMPress)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gas Properties"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpMethod.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents mnuTools As ToolStripMenuItem
    Friend WithEvents mnuCompareLiteDetailed As ToolStripMenuItem
    Friend WithEvents mnuSpeedParameters As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents ucATMPress As UnitConversion.UnitConvert
    Friend WithEvents grpMethod As GroupBox
    Friend WithEvents optDetailed As RadioButton
    Friend WithEvents optLite As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbRelHumidity As ComboBox
End Class
