<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBrakeType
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
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelBrake = New System.Windows.Forms.Label()
        Me.ComboBoxBrake = New System.Windows.Forms.ComboBox()
        Me.LabelDynamicRadius = New System.Windows.Forms.Label()
        Me.TextBoxBrakeType = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.ButtonPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ButtonPrevious.Location = New System.Drawing.Point(69, 194)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(85, 36)
        Me.ButtonPrevious.TabIndex = 3
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        '
        'ButtonNext
        '
        Me.ButtonNext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ButtonNext.Location = New System.Drawing.Point(160, 194)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(85, 36)
        Me.ButtonNext.TabIndex = 4
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ButtonCancel.Location = New System.Drawing.Point(251, 194)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(85, 36)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelBrake
        '
        Me.LabelBrake.AutoSize = True
        Me.LabelBrake.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.LabelBrake.Location = New System.Drawing.Point(26, 14)
        Me.LabelBrake.Name = "LabelBrake"
        Me.LabelBrake.Size = New System.Drawing.Size(127, 29)
        Me.LabelBrake.TabIndex = 31
        Me.LabelBrake.Text = "Brake type"
        '
        'ComboBoxBrake
        '
        Me.ComboBoxBrake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBrake.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ComboBoxBrake.FormattingEnabled = True
        Me.ComboBoxBrake.Items.AddRange(New Object() {"Dexter DXQ electric brake one axle", "Dexter DXQ electric brake two axle", "Knott 25-4303 drum brake two axle", "Knott 30-4302 B5 drum brake one axle", "Kodiac 225 disc brake two axle", "JBC SP-012", "xxx Dexter 3 axle full trailer electric front 1x10 inch", "xxx Dexter 3 axle full trailer electric rear   2x10 inch", "Dexter 3 axle full trailer fixed weight electric  front 1x12 inch", "Dexter 3 axle full trailer fixed weight electric rear 2 x10 inch", "xxx Dexter 2 axle full trailer hydraulic 2x12 inch"})
        Me.ComboBoxBrake.Location = New System.Drawing.Point(30, 47)
        Me.ComboBoxBrake.Name = "ComboBoxBrake"
        Me.ComboBoxBrake.Size = New System.Drawing.Size(306, 37)
        Me.ComboBoxBrake.TabIndex = 1
        '
        'LabelDynamicRadius
        '
        Me.LabelDynamicRadius.AutoSize = True
        Me.LabelDynamicRadius.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.LabelDynamicRadius.Location = New System.Drawing.Point(26, 93)
        Me.LabelDynamicRadius.Name = "LabelDynamicRadius"
        Me.LabelDynamicRadius.Size = New System.Drawing.Size(308, 29)
        Me.LabelDynamicRadius.TabIndex = 31
        Me.LabelDynamicRadius.Text = "Dynamic wheel radius [mm]"
        '
        'TextBoxBrakeType
        '
        Me.TextBoxBrakeType.Location = New System.Drawing.Point(30, 130)
        Me.TextBoxBrakeType.Name = "TextBoxBrakeType"
        Me.TextBoxBrakeType.Size = New System.Drawing.Size(212, 35)
        Me.TextBoxBrakeType.TabIndex = 2
        '
        'FrmBrakeType
        '
        Me.AcceptButton = Me.ButtonNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(392, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBoxBrakeType)
        Me.Controls.Add(Me.LabelDynamicRadius)
        Me.Controls.Add(Me.LabelBrake)
        Me.Controls.Add(Me.ComboBoxBrake)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Name = "FrmBrakeType"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "BrakeType"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelBrake As System.Windows.Forms.Label
    Friend WithEvents ComboBoxBrake As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDynamicRadius As System.Windows.Forms.Label
    Friend WithEvents TextBoxBrakeType As System.Windows.Forms.TextBox
End Class
