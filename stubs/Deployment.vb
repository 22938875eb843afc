' Stand-in for ClickOnce (System.Deployment.Application and My.Application.Deployment), which
' Mono does not have. This copy of the program is never network-deployed, so reading the
' deployment throws InvalidDeploymentException, as ClickOnce does for a program started directly.

Namespace Global.System.Deployment.Application
    Public Class InvalidDeploymentException
        Inherits SystemException
    End Class

    Public NotInheritable Class ApplicationDeployment
        Private Sub New()
        End Sub

        Public ReadOnly Property CurrentVersion As Version
    End Class
End Namespace

Namespace My
    Partial Friend Class MyApplication
        Public Shadows ReadOnly Property Deployment As System.Deployment.Application.ApplicationDeployment
            Get
                Throw New System.Deployment.Application.InvalidDeploymentException()
            End Get
        End Property
    End Class
End Namespace
