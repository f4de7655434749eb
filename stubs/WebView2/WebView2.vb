' STAND-IN du contrôle WebView2 (moteur Edge), absent hors de Windows.
' Il ne contient que ce que Form6 et son concepteur utilisent : il affiche une zone vide,
' annonce chaque navigation comme réussie et n'exécute aucun script.
' Sous Windows, le projet utilise le vrai paquet Microsoft.Web.WebView2.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Threading.Tasks
Imports System.Windows.Forms

Namespace Microsoft.Web.WebView2.Core

    Public Class CoreWebView2
        Public Event WebMessageReceived As EventHandler(Of CoreWebView2WebMessageReceivedEventArgs)

        ''' <summary>
        ''' Aucun script n'est exécuté : le résultat est celui d'un script sans valeur.
        ''' </summary>
        Public Function ExecuteScriptAsync(javaScript As String) As Task(Of String)
            Return Task.FromResult("null")
        End Function
    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs

        Public Sub New(isSuccess As Boolean)
            Me.IsSuccess = isSuccess
        End Sub

        Public ReadOnly Property IsSuccess As Boolean
    End Class

    Public Class CoreWebView2WebMessageReceivedEventArgs
        Inherits EventArgs

        Private ReadOnly message As String

        Public Sub New(message As String)
            Me.message = message
        End Sub

        Public Function TryGetWebMessageAsString() As String
            Return message
        End Function
    End Class

End Namespace

Namespace Microsoft.Web.WebView2.WinForms

    Public Class WebView2
        Inherits Control
        Implements ISupportInitialize

        Public Property AllowExternalDrop As Boolean = True
        Public Property CreationProperties As Object
        Public Property DefaultBackgroundColor As Color = Color.White
        Public Property ZoomFactor As Double = 1.0R
        Public ReadOnly Property CoreWebView2 As Core.CoreWebView2

        Public Event NavigationCompleted As EventHandler(Of Core.CoreWebView2NavigationCompletedEventArgs)

        Public Function EnsureCoreWebView2Async(Optional environment As Object = Nothing) As Task
            If _CoreWebView2 Is Nothing Then _CoreWebView2 = New Core.CoreWebView2()
            Return Task.CompletedTask
        End Function

        Public Sub NavigateToString(htmlContent As String)
            RaiseEvent NavigationCompleted(Me, New Core.CoreWebView2NavigationCompletedEventArgs(True))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(DefaultBackgroundColor)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
