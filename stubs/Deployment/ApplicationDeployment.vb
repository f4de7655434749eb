' STAND-IN de System.Deployment (ClickOnce), que Mono ne fournit pas : sa bibliothèque du même
' nom est vide. Le programme n'est jamais une installation ClickOnce ici, donc
' IsNetworkDeployed est faux et la fenêtre « À propos » affiche la version du programme.
' Sous Windows, le projet utilise la vraie bibliothèque du .NET Framework.
Namespace System.Deployment.Application

    Public Class ApplicationDeployment

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("Le programme n'a pas été installé par ClickOnce.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version
            Get
                Return Nothing
            End Get
        End Property

    End Class

End Namespace
