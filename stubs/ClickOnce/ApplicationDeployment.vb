' Stand-in for ClickOnce deployment (System.Deployment.Application), which is not to be had under
' Mono. It answers as ClickOnce does for a program that was not installed through ClickOnce: it is
' never network deployed, and there is no current deployment to ask for updates.

Namespace System.Deployment.Application

    Public Class ApplicationDeployment

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("This program was not deployed through ClickOnce.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version

        Public Function CheckForDetailedUpdate() As UpdateCheckInfo
            Throw New InvalidOperationException("This program was not deployed through ClickOnce.")
        End Function

        Public Function Update() As Boolean
            Throw New InvalidOperationException("This program was not deployed through ClickOnce.")
        End Function
    End Class

    Public Class UpdateCheckInfo

        Public ReadOnly Property UpdateAvailable As Boolean
        Public ReadOnly Property IsUpdateRequired As Boolean
        Public ReadOnly Property AvailableVersion As Version
        Public ReadOnly Property UpdateSizeBytes As Long
        Public ReadOnly Property MinimumRequiredVersion As Version
    End Class

    Public Class DeploymentDownloadException
        Inherits Exception
    End Class
End Namespace
