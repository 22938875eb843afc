<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAxleLoad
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
        Me.ButtonPrevious = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelLoadResistance = New System.Windows.Forms.Label()
        Me.LabelLoadMass = New System.Windows.Forms.Label()
        Me.TextBoxCalLoad_kOhm = New System.Windows.Forms.TextBox()
        Me.TextBoxMinLoad_kOhm = New System.Windows.Forms.TextBox()
        Me.TextBoxMaxLoad_kOhm = New System.Windows.Forms.TextBox()
        Me.TextBoxMinLoad_kg = New System.Windows.Forms.TextBox()
        Me.TextBoxMaxLoad_kg = New System.Windows.Forms.TextBox()
        Me.LabelLoadMinimum = New System.Windows.Forms.Label()
        Me.LabelLoadCurrent = New System.Windows.Forms.Label()
        Me.LabelLoadMaximum = New System.Windows.Forms.Label()
        Me.RadioButtonPotmeter = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPressure = New System.Windows.Forms.RadioButton()
        Me.RadioButtonNone = New System.Windows.Forms.RadioButton()
        Me.LabelLoadSensor = New System.Windows.Forms.Label()
        Me.TextBoxCalLoad_kg = New System.Windows.Forms.TextBox()
        Me.RadioButtonAngle = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.ButtonPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrevious.Location = New System.Drawing.Point(42, 181)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(85, 36)
        Me.ButtonPrevious.TabIndex = 7
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(397, 168)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(143, 63)
        Me.ButtonOK.TabIndex = 9
        Me.ButtonOK.Text = "Update brake controller"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(224, 181)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(85, 36)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelLoadResistance
        '
        Me.LabelLoadResistance.AutoSize = True
        Me.LabelLoadResistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoadResistance.Location = New System.Drawing.Point(377, 17)
        Me.LabelLoadResistance.Name = "LabelLoadResistance"
        Me.LabelLoadResistance.Size = New System.Drawing.Size(216, 29)
        Me.LabelLoadResistance.TabIndex = 35
        Me.LabelLoadResistance.Text = "Resistance [kOhm]"
        '
        'LabelLoadMass
        '
        Me.LabelLoadMass.AutoSize = True
        Me.LabelLoadMass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoadMass.Location = New System.Drawing.Point(123, 17)
        Me.LabelLoadMass.Name = "LabelLoadMass"
        Me.LabelLoadMass.Size = New System.Drawing.Size(116, 29)
        Me.LabelLoadMass.TabIndex = 34
        Me.LabelLoadMass.Text = "mass [kg]"
        '
        'TextBoxCalLoad_kOhm
        '
        Me.TextBoxCalLoad_kOhm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCalLoad_kOhm.Location = New System.Drawing.Point(381, 118)
        Me.TextBoxCalLoad_kOhm.Name = "TextBoxCalLoad_kOhm"
        Me.TextBoxCalLoad_kOhm.Size = New System.Drawing.Size(182, 35)
        Me.TextBoxCalLoad_kOhm.TabIndex = 6
        '
        'TextBoxMinLoad_kOhm
        '
        Me.TextBoxMinLoad_kOhm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMinLoad_kOhm.Location = New System.Drawing.Point(381, 54)
        Me.TextBoxMinLoad_kOhm.Name = "TextBoxMinLoad_kOhm"
        Me.TextBoxMinLoad_kOhm.Size = New System.Drawing.Size(182, 35)
        Me.TextBoxMinLoad_kOhm.TabIndex = 2
        '
        'TextBoxMaxLoad_kOhm
        '
        Me.TextBoxMaxLoad_kOhm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMaxLoad_kOhm.Location = New System.Drawing.Point(381, 86)
        Me.TextBoxMaxLoad_kOhm.Name = "TextBoxMaxLoad_kOhm"
        Me.TextBoxMaxLoad_kOhm.Size = New System.Drawing.Size(182, 35)
        Me.TextBoxMaxLoad_kOhm.TabIndex = 4
        '
        'TextBoxMinLoad_kg
        '
        Me.TextBoxMinLoad_kg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMinLoad_kg.Location = New System.Drawing.Point(127, 54)
        Me.TextBoxMinLoad_kg.Name = "TextBoxMinLoad_kg"
        Me.TextBoxMinLoad_kg.Size = New System.Drawing.Size(182, 35)
        Me.TextBoxMinLoad_kg.TabIndex = 1
        '
        'TextBoxMaxLoad_kg
        '
        Me.TextBoxMaxLoad_kg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMaxLoad_kg.Location = New System.Drawing.Point(127, 86)
        Me.TextBoxMaxLoad_kg.Name = "TextBoxMaxLoad_kg"
        Me.TextBoxMaxLoad_kg.Size = New System.Drawing.Size(182, 35)
        Me.TextBoxMaxLoad_kg.TabIndex = 3
        '
        'LabelLoadMinimum
        '
        Me.LabelLoadMinimum.AutoSize = True
        Me.LabelLoadMinimum.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoadMinimum.Location = New System.Drawing.Point(15, 60)
        Me.LabelLoadMinimum.Name = "LabelLoadMinimum"
        Me.LabelLoadMinimum.Size = New System.Drawing.Size(111, 29)
        Me.LabelLoadMinimum.TabIndex = 29
        Me.LabelLoadMinimum.Text = "Minimum"
        '
        'LabelLoadCurrent
        '
        Me.LabelLoadCurrent.AutoSize = True
        Me.LabelLoadCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoadCurrent.Location = New System.Drawing.Point(15, 121)
        Me.LabelLoadCurrent.Name = "LabelLoadCurrent"
        Me.LabelLoadCurrent.Size = New System.Drawing.Size(78, 29)
        Me.LabelLoadCurrent.TabIndex = 27
        Me.LabelLoadCurrent.Text = "Actual"
        '
        'LabelLoadMaximum
        '
        Me.LabelLoadMaximum.AutoSize = True
        Me.LabelLoadMaximum.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoadMaximum.Location = New System.Drawing.Point(15, 89)
        Me.LabelLoadMaximum.Name = "LabelLoadMaximum"
        Me.LabelLoadMaximum.Size = New System.Drawing.Size(116, 29)
        Me.LabelLoadMaximum.TabIndex = 25
        Me.LabelLoadMaximum.Text = "Maximum"
        '
        'RadioButtonPotmeter
        '
        Me.RadioButtonPotmeter.AutoSize = True
        Me.RadioButtonPotmeter.Location = New System.Drawing.Point(592, 88)
        Me.RadioButtonPotmeter.Name = "RadioButtonPotmeter"
        Me.RadioButtonPotmeter.Size = New System.Drawing.Size(136, 33)
        Me.RadioButtonPotmeter.TabIndex = 0
        Me.RadioButtonPotmeter.Text = "Potmeter"
        Me.RadioButtonPotmeter.UseVisualStyleBackColor = True
        '
        'RadioButtonPressure
        '
        Me.RadioButtonPressure.AutoSize = True
        Me.RadioButtonPressure.Location = New System.Drawing.Point(592, 120)
        Me.RadioButtonPressure.Name = "RadioButtonPressure"
        Me.RadioButtonPressure.Size = New System.Drawing.Size(135, 33)
        Me.RadioButtonPressure.TabIndex = 0
        Me.RadioButtonPressure.Text = "Pressure"
        Me.RadioButtonPressure.UseVisualStyleBackColor = True
        '
        'RadioButtonNone
        '
        Me.RadioButtonNone.AutoSize = True
        Me.RadioButtonNone.Location = New System.Drawing.Point(592, 56)
        Me.RadioButtonNone.Name = "RadioButtonNone"
        Me.RadioButtonNone.Size = New System.Drawing.Size(97, 33)
        Me.RadioButtonNone.TabIndex = 0
        Me.RadioButtonNone.Text = "None"
        Me.RadioButtonNone.UseVisualStyleBackColor = True
        '
        'LabelLoadSensor
        '
        Me.LabelLoadSensor.AutoSize = True
        Me.LabelLoadSensor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoadSensor.Location = New System.Drawing.Point(588, 17)
        Me.LabelLoadSensor.Name = "LabelLoadSensor"
        Me.LabelLoadSensor.Size = New System.Drawing.Size(146, 29)
        Me.LabelLoadSensor.TabIndex = 35
        Me.LabelLoadSensor.Text = "Load sensor"
        '
        'TextBoxCalLoad_kg
        '
        Me.TextBoxCalLoad_kg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCalLoad_kg.Location = New System.Drawing.Point(127, 118)
        Me.TextBoxCalLoad_kg.Name = "TextBoxCalLoad_kg"
        Me.TextBoxCalLoad_kg.Size = New System.Drawing.Size(182, 35)
        Me.TextBoxCalLoad_kg.TabIndex = 5
        Me.TextBoxCalLoad_kg.Visible = False
        '
        'RadioButtonAngle
        '
        Me.RadioButtonAngle.AutoSize = True
        Me.RadioButtonAngle.Location = New System.Drawing.Point(592, 150)
        Me.RadioButtonAngle.Name = "RadioButtonAngle"
        Me.RadioButtonAngle.Size = New System.Drawing.Size(100, 33)
        Me.RadioButtonAngle.TabIndex = 36
        Me.RadioButtonAngle.Text = "Angle"
        Me.RadioButtonAngle.UseVisualStyleBackColor = True
        '
        'FrmAxleLoad
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(718, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.RadioButtonAngle)
        Me.Controls.Add(Me.RadioButtonPressure)
        Me.Controls.Add(Me.RadioButtonNone)
        Me.Controls.Add(Me.RadioButtonPotmeter)
        Me.Controls.Add(Me.LabelLoadSensor)
        Me.Controls.Add(Me.LabelLoadResistance)
        Me.Controls.Add(Me.LabelLoadMass)
        Me.Controls.Add(Me.TextBoxCalLoad_kOhm)
        Me.Controls.Add(Me.TextBoxMinLoad_kOhm)
        Me.Controls.Add(Me.TextBoxMaxLoad_kOhm)
        Me.Controls.Add(Me.TextBoxCalLoad_kg)
        Me.Controls.Add(Me.TextBoxMinLoad_kg)
        Me.Controls.Add(Me.TextBoxMaxLoad_kg)
        Me.Controls.Add(Me.LabelLoadMinimum)
        Me.Controls.Add(Me.LabelLoadCurrent)
        Me.Controls.Add(Me.LabelLoadMaximum)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmAxleLoad"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Axle load sensor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelLoadResistance As System.Windows.Forms.Label
    Friend WithEvents LabelLoadMass As System.Windows.Forms.Label
    Friend WithEvents TextBoxCalLoad_kOhm As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMinLoad_kOhm As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMaxLoad_kOhm As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMinLoad_kg As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMaxLoad_kg As System.Windows.Forms.TextBox
    Friend WithEvents LabelLoadMinimum As System.Windows.Forms.Label
    Friend WithEvents LabelLoadCurrent As System.Windows.Forms.Label
    Friend WithEvents LabelLoadMaximum As System.Windows.Forms.Label
    Friend WithEvents RadioButtonPotmeter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPressure As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNone As System.Windows.Forms.RadioButton
    Friend WithEvents LabelLoadSensor As System.Windows.Forms.Label
    Friend WithEvents TextBoxCalLoad_kg As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonAngle As System.Windows.Forms.RadioButton
End Class
