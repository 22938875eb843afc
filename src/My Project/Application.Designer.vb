Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BrakeSetup.FrmWizardBrakeType
        End Sub
    End Class
End Namespace
