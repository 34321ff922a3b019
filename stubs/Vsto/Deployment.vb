' Stand-in for ClickOnce's ApplicationDeployment (Mono's System.Deployment lacks it): nothing here is ClickOnce-deployed.
Namespace System.Deployment.Application

    Public NotInheritable Class ApplicationDeployment
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property
        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidDeploymentException("Application identity is not set.")
            End Get
        End Property
        Public ReadOnly Property DataDirectory As String
    End Class

    Public Class InvalidDeploymentException
        Inherits SystemException
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
