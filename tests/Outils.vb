Imports System.Threading

''' <summary>
''' Outils des tests : accès aux membres privés, clics qui passent par les Handles du programme,
''' et un automate qui répond aux fenêtres modales depuis une minuterie.
''' </summary>
Public Module Outils

    Private Const Drapeaux As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Function Champ(Of T)(objet As Object, nom As String) As T
        Return CType(objet.GetType().GetField(nom, Drapeaux).GetValue(objet), T)
    End Function

    Public Function Appeler(objet As Object, nom As String, ParamArray arguments() As Object) As Object
        Try
            Return objet.GetType().GetMethod(nom, Drapeaux).Invoke(objet, arguments)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Déclenche l'événement Click du contrôle, donc le gestionnaire que le programme y a branché.
    ''' </summary>
    Public Sub Cliquer(controle As Control)
        Appeler(controle, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Lance le Load du formulaire sans l'afficher, comme le fait son premier affichage.
    ''' </summary>
    Public Sub Charger(f As Form)
        GetType(Form).GetMethod("OnLoad", Drapeaux).Invoke(f, {EventArgs.Empty})
    End Sub

    Public ReadOnly Property CheminConfig As String
        Get
            Return Path.Combine(Application.StartupPath, "config.xml")
        End Get
    End Property

    ''' <summary>
    ''' Form1 construit et chargé comme au démarrage, sans config.xml laissé par un autre test.
    ''' </summary>
    Public Function NouveauForm1() As Form1
        If File.Exists(CheminConfig) Then File.Delete(CheminConfig)
        Dim f As New Form1()
        Charger(f)
        Return f
    End Function

    ''' <summary>
    ''' Laisse tourner la boucle de messages jusqu'à ce que la condition soit vraie.
    ''' </summary>
    Public Function Attendre(condition As Func(Of Boolean), Optional secondes As Integer = 20) As Boolean
        Dim fin As DateTime = DateTime.Now.AddSeconds(secondes)
        While Not condition()
            If DateTime.Now > fin Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>
    ''' Tout le texte d'une fenêtre : titre, textes des contrôles et message d'une MessageBox.
    ''' </summary>
    Public Function TexteDe(c As Control) As String
        Dim texte As String = c.Text
        Dim message As FieldInfo = c.GetType().GetField("msgbox_text", Drapeaux)
        If message IsNot Nothing Then texte &= " " & CStr(message.GetValue(c))
        For Each enfant As Control In c.Controls
            texte &= " " & TexteDe(enfant)
        Next
        Return texte
    End Function

    Public Function Trouver(Of T As Control)(parent As Control, Optional condition As Func(Of T, Boolean) = Nothing) As T
        For Each enfant As Control In parent.Controls
            Dim c As T = TryCast(enfant, T)
            If c IsNot Nothing AndAlso (condition Is Nothing OrElse condition(c)) Then Return c
            Dim dedans As T = Trouver(enfant, condition)
            If dedans IsNot Nothing Then Return dedans
        Next
        Return Nothing
    End Function

    Public Function Bouton(f As Control, texte As String) As Button
        Return Trouver(Of Button)(f, Function(b) b.Text = texte)
    End Function

    Public Function FichierTemporaire(extension As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & extension)
    End Function

    ''' <summary>
    ''' Les opérateurs de texte de chaque page d'un PDF, non compressés.
    ''' </summary>
    Public Function PagesPdf(fichier As String) As String()
        Dim lecteur As New iTextSharp.text.pdf.PdfReader(fichier)
        Dim pages(lecteur.NumberOfPages - 1) As String
        For i As Integer = 1 To lecteur.NumberOfPages
            pages(i - 1) = Text.Encoding.GetEncoding(1252).GetString(lecteur.GetPageContent(i))
        Next
        lecteur.Close()
        Return pages
    End Function

    ''' <summary>
    ''' Remplit la boîte d'enregistrement ou d'ouverture de fichier (celle de Mono) et la valide.
    ''' </summary>
    Public Sub ChoisirFichier(dialogue As Form, chemin As String)
        Trouver(Of ComboBox)(dialogue, Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = chemin
        Cliquer(Trouver(Of Button)(dialogue, Function(b) b.Text = "Save" OrElse b.Text = "Open"))
    End Sub

    ''' <summary>
    ''' Répond aux fenêtres modales, une étape après l'autre : chaque étape attend une fenêtre
    ''' visible dont le texte contient le motif, note ce texte et agit sur elle. L'action est
    ''' postée, pour que la minuterie continue de tourner pendant une fenêtre qu'elle ouvre.
    ''' </summary>
    Public Class Automate
        Implements IDisposable

        Private ReadOnly etapes As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
        Private WithEvents Minuterie As New System.Windows.Forms.Timer With {.Interval = 100}
        Private ReadOnly exclues As New List(Of Form)
        Public ReadOnly Vues As New List(Of String)
        ' Sans progrès pendant ce délai, les fenêtres sont fermées : le test échoue au lieu de bloquer.
        Private limite As DateTime = DateTime.Now.AddSeconds(30)

        Public Sub New(ParamArray ignorees() As Form)
            exclues.AddRange(ignorees)
            Minuterie.Start()
        End Sub

        Public Function Quand(motif As String, action As Action(Of Form)) As Automate
            etapes.Enqueue(New KeyValuePair(Of String, Action(Of Form))(motif, action))
            Return Me
        End Function

        ''' <summary>Ferme la fenêtre avec ce résultat (OK d'une MessageBox, etc.).</summary>
        Public Function Repondre(motif As String, Optional resultat As DialogResult = DialogResult.OK) As Automate
            Return Quand(motif, Sub(f) f.DialogResult = resultat)
        End Function

        ''' <summary>Tape le texte dans la zone de saisie de la fenêtre et la valide.</summary>
        Public Function Saisir(motif As String, texte As String) As Automate
            Return Quand(motif, Sub(f)
                                    Trouver(Of TextBox)(f).Text = texte
                                    f.DialogResult = DialogResult.OK
                                End Sub)
        End Function

        Public ReadOnly Property Termine As Boolean
            Get
                Return etapes.Count = 0
            End Get
        End Property

        Private Sub Minuterie_Tick(sender As Object, e As EventArgs) Handles Minuterie.Tick
            If etapes.Count = 0 Then Return
            Dim etape = etapes.Peek()
            ' La fenêtre du dessus, hors de celles que le test garde pour lui.
            Dim f As Form = Application.OpenForms.Cast(Of Form)().Reverse().FirstOrDefault(Function(x) x.Visible AndAlso Not exclues.Contains(x))
            Dim texte As String = If(f Is Nothing, "", f.GetType().Name & " " & TexteDe(f))
            If DateTime.Now > limite Then
                Vues.Add("DÉLAI DÉPASSÉ, attendu : " & etape.Key & " ; vu : " & texte)
                If f IsNot Nothing AndAlso f.Modal Then f.DialogResult = DialogResult.Cancel Else Application.Exit()
            ElseIf f IsNot Nothing AndAlso texte.Contains(etape.Key) Then
                limite = DateTime.Now.AddSeconds(30)
                etapes.Dequeue()
                Vues.Add(texte)
                f.BeginInvoke(Sub() Agir(etape.Value, f))
            End If
        End Sub

        Private Sub Agir(action As Action(Of Form), f As Form)
            Try
                action(f)
            Catch ex As Exception
                Vues.Add("ERREUR : " & ex.ToString())
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Minuterie.Stop()
            Minuterie.Dispose()
        End Sub
    End Class

End Module
