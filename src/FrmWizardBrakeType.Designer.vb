<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWizardBrakeType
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
        Me.ButtonSetupWizard = New System.Windows.Forms.Button
        Me.ButtonConnectBrakeController = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonSetupWizard
        '
        Me.ButtonSetupWizard.Enabled = False
        Me.ButtonSetupWizard.FlatAppearance.BorderSize = 4
        Me.ButtonSetupWizard.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.ButtonSetupWizard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSetupWizard.Location = New System.Drawing.Point(75, 194)
        Me.ButtonSetupWizard.Name = "ButtonSetupWizard"
        Me.ButtonSetupWizard.Size = New System.Drawing.Size(233, 79)
        Me.ButtonSetupWizard.TabIndex = 0
        Me.ButtonSetupWizard.Text = "Setup wizard"
        Me.ButtonSetupWizard.UseVisualStyleBackColor = True
        '
        'ButtonConnectBrakeController
        '
        Me.ButtonConnectBrakeController.FlatAppearance.BorderSize = 4
        Me.ButtonConnectBrakeController.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonConnectBrakeController.Location = New System.Drawing.Point(75, 59)
        Me.ButtonConnectBrakeController.Name = "ButtonConnectBrakeController"
        Me.ButtonConnectBrakeController.Size = New System.Drawing.Size(233, 79)
        Me.ButtonConnectBrakeController.TabIndex = 0
        Me.ButtonConnectBrakeController.Text = "Connect brake controller"
        Me.ButtonConnectBrakeController.UseVisualStyleBackColor = True
        '
        'FrmWizardBrakeType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 326)
        Me.Controls.Add(Me.ButtonConnectBrakeController)
        Me.Controls.Add(Me.ButtonSetupWizard)
        Me.Name = "FrmWizardBrakeType"
        Me.Text = "Select brake type"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonSetupWizard As System.Windows.Forms.Button
    Friend WithEvents ButtonConnectBrakeController As System.Windows.Forms.Button
End Class
