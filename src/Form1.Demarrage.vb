Imports System.Net.Http
Imports System.Threading.Tasks
Imports System.Web.Script.Serialization

Partial Public Class Form1

#Region "Démarrage et licence"

    ''' <summary>
    ''' Vrai pendant les fenêtres de démarrage (enregistrement, vérification de licence).
    ''' </summary>
    Private demarrageEnCours As Boolean

    ' ---------------------------------------------------------
    ' Au premier affichage : enregistrement à la première
    ' installation, sinon vérification de la licence.
    ' ---------------------------------------------------------
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        demarrageEnCours = True

        If Not Form5.EnregistrementEstComplet() Then
            premiereInstallationEnCours = True

            Using f As New Form5()
                If f.ShowDialog(Me) = DialogResult.OK Then
                    AfficherAProposPremiereInstallation()
                End If
            End Using
        Else
            ' La fenêtre principale reste inutilisable jusqu'à l'accord du serveur.
            Me.Enabled = False

            Dim verification As Task = VerifierLicenceServeurAsync()
            AfficherAProposVerificationServeur()
        End If

        demarrageEnCours = False

        If autorisationServeurAccordee Then Exit Sub

        ' Sans accord du serveur (première installation, refus, fenêtre fermée par sa
        ' barre de titre...), le logiciel se ferme.
        autoriserFermetureAvecCroix = True
        Application.Exit()

    End Sub

    ' ---------------------------------------------------------
    ' Interroge le serveur de licence (POST) et transmet la
    ' réponse à la fenêtre de démarrage.
    ' ---------------------------------------------------------
    Private Async Function VerifierLicenceServeurAsync() As Task

        Dim autorise As Boolean = False
        Dim message As String

        Try
            Dim infos As Form5.Enregistrement = Form5.LireEnregistrement()

            Dim champs As New Dictionary(Of String, String) From {
                {"machine_id", infos.MachineId},
                {"empreinte", CreerEmpreinteDepuisMachineId(infos.MachineId)},
                {"empreinte_machine", infos.MachineFingerprint},
                {"societe", infos.Societe},
                {"mail", infos.Mail},
                {"base", TextBoxBaseDeDonne.Text},
                {"table", TextBoxTable.Text}
            }

            ' L'adresse du concepteur est remplacée par URL_SERVEUR_LICENCE quand elle est définie.
            Dim adresse As String = If(Environment.GetEnvironmentVariable("URL_SERVEUR_LICENCE"), TextBoxServeur.Text)

            Dim json As String

            Using client As New HttpClient() With {.Timeout = TimeSpan.FromSeconds(10)}
                Using reponse As HttpResponseMessage = Await client.PostAsync(adresse, New FormUrlEncodedContent(champs))
                    reponse.EnsureSuccessStatusCode()
                    json = Await reponse.Content.ReadAsStringAsync()
                End Using
            End Using

            Dim resultat As Dictionary(Of String, Object) =
                DirectCast(New JavaScriptSerializer().DeserializeObject(json), Dictionary(Of String, Object))

            Dim accorde As Boolean = Convert.ToBoolean(resultat("autorise"))
            message = resultat("message").ToString()

            TextBoxIp.Text = resultat("ip").ToString()
            TextBoxDateDeConnexion.Text = resultat("date").ToString()
            TextBoxHeureDeConnexion.Text = resultat("heure").ToString()
            TextBoxAutorisation.Text = accorde.ToString()
            LabelBoxAdresseIpPublique.Text = TextBoxIp.Text
            LabelBoxJourRestant.Text = If(accorde, resultat("jours_restants").ToString(), "")

            autorise = accorde

        Catch
            ' Pas de réponse, erreur HTTP ou JSON illisible : c'est un refus.
            autorise = False
            message = "Le serveur de licence n'a pas pu être joint." & vbCrLf &
                      "Vérifiez votre connexion internet puis relancez le logiciel."
            LabelBoxJourRestant.Text = ""
        End Try

        messageVerificationServeur = message
        autorisationServeurAccordee = autorise
        verificationServeurTerminee = True

        If fenetreAProposDemarrage IsNot Nothing Then
            TerminerVerificationServeur(autorise, message)
        End If

    End Function

    ' ---------------------------------------------------------
    ' Affiche le résultat dans la fenêtre de démarrage et
    ' débloque son bouton.
    ' ---------------------------------------------------------
    Private Sub TerminerVerificationServeur(autorise As Boolean, message As String)

        If lblEtatAProposDemarrage IsNot Nothing Then
            lblEtatAProposDemarrage.ForeColor = If(autorise, Color.DarkGreen, Color.Red)
            lblEtatAProposDemarrage.Text = message
        End If

        If btnFermerAProposDemarrage IsNot Nothing Then
            btnFermerAProposDemarrage.Text = If(autorise, "Continuer", "Quitter")
            btnFermerAProposDemarrage.Enabled = True
        End If

    End Sub

#End Region

End Class
