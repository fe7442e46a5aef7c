<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpeedParametersForm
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
        Me.txtIterationMaxNumber = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCritPoint = New System.Windows.Forms.Label()
        Me.txtConvergenceCriterion = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMinimumGasPercent = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtIterationMaxNumber
        '
        Me.txtIterationMaxNumber.Location = New System.Drawing.Point(179, 12)
        Me.txtIterationMaxNumber.Name = "txtIterationMaxNumber"
        Me.txtIterationMaxNumber.Size = New System.Drawing.Size(148, 20)
        Me.txtIterationMaxNumber.TabIndex = 596
        Me.txtIterationMaxNumber.Text = "50"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(8, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(180, 20)
        Me.Label8.TabIndex = 595
        Me.Label8.Text = "IterationMaximumNumber"
        '
        'lblCritPoint
        '
        Me.lblCritPoint.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCritPoint.ForeColor = System.Drawing.Color.Black
        Me.lblCritPoint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCritPoint.Location = New System.Drawing.Point(12, 34)
        Me.lblCritPoint.Name = "lblCritPoint"
        Me.lblCritPoint.Size = New System.Drawing.Size(96, 20)
        Me.lblCritPoint.TabIndex = 597
        Me.lblCritPoint.Text = "Default = 50"
        '
        'txtConvergenceCriterion
        '
        Me.txtConvergenceCriterion.Location = New System.Drawing.Point(179, 70)
        Me.txtConvergenceCriterion.Name = "txtConvergenceCriterion"
        Me.txtConvergenceCriterion.Size = New System.Drawing.Size(148, 20)
        Me.txtConvergenceCriterion.TabIndex = 608
        Me.txtConvergenceCriterion.Text = "1e-06"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(8, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(180, 20)
        Me.Label18.TabIndex = 607
        Me.Label18.Text = "ConvergenceCriterion "
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(12, 92)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(145, 24)
        Me.Label19.TabIndex = 609
        Me.Label19.Text = "Default = 1e-06"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdUpdate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdUpdate.Location = New System.Drawing.Point(188, 179)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(148, 44)
        Me.cmdUpdate.TabIndex = 610
        Me.cmdUpdate.Text = "Update"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(12, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 24)
        Me.Label1.TabIndex = 613
        Me.Label1.Text = "Default = 0.5"
        '
        'txtMinimumGasPercent
        '
        Me.txtMinimumGasPercent.Location = New System.Drawing.Point(179, 128)
        Me.txtMinimumGasPercent.Name = "txtMinimumGasPercent"
        Me.txtMinimumGasPercent.Size = New System.Drawing.Size(148, 20)
        Me.txtMinimumGasPercent.TabIndex = 612
        Me.txtMinimumGasPercent.Text = "0.5"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(8, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 20)
        Me.Label2.TabIndex = 611
        Me.Label2.Text = "MinimumGasPercent"
        '
        'SpeedParametersForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(339, 229)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMinimumGasPercent)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtConvergenceCriterion)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lblCritPoint)
        Me.Controls.Add(Me.txtIterationMaxNumber)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetSpeedParameters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Speed Parameters for Lite Mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtIterationMaxNumber As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents lblCritPoint As Label
    Friend WithEvents txtConvergenceCriterion As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents cmdUpdate As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtMinimumGasPercent As TextBox
    Friend WithEvents Label2 As Label
End Class
