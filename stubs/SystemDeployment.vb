' Stand-in for System.Deployment.Application (ClickOnce), which Mono does not have. A program
' started here is never network-deployed, so IsNetworkDeployed is False and nothing else runs.
Namespace Global.System.Deployment.Application
    Public Class DeploymentDownloadException
        Inherits SystemException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class UpdateCheckInfo
        Public ReadOnly Property UpdateAvailable As Boolean
        Public ReadOnly Property IsUpdateRequired As Boolean
        Public ReadOnly Property MinimumRequiredVersion As Version
    End Class

    Public Class ApplicationDeployment
        Public Shared ReadOnly Property IsNetworkDeployed As Boolean = False

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                ' Throws InvalidOperationException, unlike the real class, which throws
                ' InvalidDeploymentException when the program is not network-deployed.
                Throw New InvalidOperationException("Application identity is not set: the program is not network-deployed.")
            End Get
        End Property

        Public Function CheckForDetailedUpdate() As UpdateCheckInfo
            Throw New InvalidOperationException("The program is not network-deployed.")
        End Function

        Public Function Update() As Boolean
            Throw New InvalidOperationException("The program is not network-deployed.")
        End Function
    End Class
End Namespace
