Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub StartShowsProductNameAndVersion()
        Dim title As String = Nothing
        Dim connectEnabled, setupEnabled As Boolean
        ' Run blocks until the main form closes, so a timer waits for the form to become visible,
        ' records it and closes it, which lets Run return.
        Using timer As New Timer With {.Interval = 20}
            AddHandler timer.Tick,
                Sub()
                    Dim main As FrmWizardBrakeType = Application.OpenForms.OfType(Of FrmWizardBrakeType)().FirstOrDefault()
                    If main IsNot Nothing AndAlso main.Visible Then
                        title = main.Text
                        connectEnabled = main.ButtonConnectBrakeController.Enabled
                        setupEnabled = main.ButtonSetupWizard.Enabled
                        main.Close()
                    End If
                End Sub
            timer.Start()
            Call New Global.BrakeSetup.My.MyApplication().Run(New String() {})
        End Using

        Assert.Equal("BrakeSetup 1.0.0.0", title)
        Assert.True(connectEnabled)
        ' No controller has been connected yet, so only Connect is enabled.
        Assert.False(setupEnabled)
    End Sub
End Class
