Imports System.Xml.Serialization

Public Class DemarrageTests

    ''' <summary>
    ''' Dossier SOLTENOR du profil temporaire que tests/run.sh donne au programme, vidé avant
    ''' chaque test : aucun enregistrement.xml ni machine.id réel n'est touché.
    ''' </summary>
    Private Shared Function ProfilVide() As String
        ' The profile must lie under the temp folder, so that deleting it never reaches a real
        ' user profile.
        Dim profil As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Assert.StartsWith(Path.GetTempPath(), profil)
        Dim dossier As String = Path.Combine(profil, "SOLTENOR")
        ' The folder is deleted with all its files, so each test starts with no registration and
        ' no machine id.
        If Directory.Exists(dossier) Then Directory.Delete(dossier, True)
        Return dossier
    End Function

    Private Shared Sub Enregistrer(dossier As String)
        Directory.CreateDirectory(dossier)
        ' The registration record is written directly with XmlSerializer, the same type Form5
        ' reads, so startup sees an already registered machine.
        Dim infos As New Form5.Enregistrement() With {
            .MachineId = Guid.NewGuid().ToString(), .MachineFingerprint = "abc", .Societe = "Soleil SARL",
            .SiteInternet = "soleil.example", .Nom = "Dupont", .Prenom = "Jean", .Adresse = "1 rue Haute",
            .CodePostal = "81000", .Ville = "Albi", .TelephoneFixe = "05", .TelephoneMobile = "06", .Mail = "j@soleil.example"}
        Using w As New StreamWriter(Path.Combine(dossier, "enregistrement.xml"))
            Call New XmlSerializer(GetType(Form5.Enregistrement)).Serialize(w, infos)
        End Using
    End Sub

    <Fact>
    Public Sub PremierDemarrage_DemandeLEnregistrement_PuisFerme()
        Dim dossier As String = ProfilVide()
        Dim f As New Form1()
        Using automate As New Automate(f)
            automate.Quand("Form5", Sub(w)
                                        Dim f5 = DirectCast(w, Form5)
                                        Cliquer(f5.BouttonValider)
                                        ' The first submit, with every field empty, is refused;
                                        ' then every field but the mail gets "x".
                                        For Each t As TextBox In {f5.TextBoxEnregostreSociete, f5.TextBoxEnregostreSiteInternet, f5.TextBoxEnregostreNom, f5.TextBoxEnregostrePrénom, f5.TextBoxEnregostreAdresse, f5.TextBoxEnregostreCodePostal, f5.TextBoxEnregostreVille, f5.TextBoxEnregostreTelephoneFixe, f5.TextBoxEnregostreTelephoneMobile}
                                            t.Text = "x"
                                        Next
                                        ' A mail without "@" is refused, and the next submit with
                                        ' a valid mail succeeds, giving the three answers scripted
                                        ' below in the same order.
                                        f5.TextBoxEnregostreMail.Text = "jean.soleil.example"
                                        Cliquer(f5.BouttonValider)
                                        f5.TextBoxEnregostreMail.Text = "jean@soleil.example"
                                        Cliquer(f5.BouttonValider)
                                    End Sub)
            automate.Repondre("Veuillez renseigner tous les champs.")
            automate.Repondre("Veuillez saisir une adresse e-mail valide.")
            automate.Repondre("Informations enregistrées avec succès.")
            ' After registration a window with a "Fermer et continuer" button appears, and
            ' clicking it ends this run.
            automate.Quand("Fermer et continuer", Sub(w) Cliquer(Bouton(w, "Fermer et continuer")))

            ' Application.Run pumps messages until the form closes, so the startup windows and the
            ' automate handlers all run inside this call.
            Application.Run(f)

            ' If a scripted step is missed, the failure message lists the texts of the windows
            ' seen.
            Assert.True(automate.Termine, String.Join(" | ", automate.Vues))
        End Using
        Assert.True(f.IsDisposed)
        Assert.True(Form5.EnregistrementEstComplet())
        ' Registration also writes machine.id, whose content must parse as a GUID.
        Assert.True(Guid.TryParse(File.ReadAllText(Path.Combine(dossier, "machine.id")), Nothing))
        Assert.Equal("jean@soleil.example", Form5.LireEnregistrement().Mail)
    End Sub

    ''' <summary>
    ''' Démarrage enregistré : la fenêtre de démarrage montre le refus, « Quitter » mène à
    ''' « Accès refusé » et à la fin du programme, sans que la fenêtre principale soit utilisable.
    ''' </summary>
    Private Shared Sub DemarrerEtVoirLeRefus(motif As String)
        Enregistrer(ProfilVide())
        Dim f As New Form1()
        Dim utilisable As Boolean = False
        Dim couleur As Color, texteBouton As String = Nothing, jours As String = Nothing
        Using automate As New Automate(f), veille As New Timer With {.Interval = 50}
            ' Every 50 ms the timer records whether the main form was ever both visible and
            ' enabled; OrElse keeps the flag true once it is set.
            AddHandler veille.Tick, Sub() utilisable = utilisable OrElse (f.Visible AndAlso f.Enabled)
            veille.Start()
            automate.Quand(motif, Sub(w)
                                      ' The label is found by name in the startup window, and its
                                      ' colour shows the refusal.
                                      Dim etat As Label = Trouver(Of Label)(w, Function(l) l.Name = "lblEtatServeurAPropos")
                                      couleur = etat.ForeColor
                                      texteBouton = Bouton(w, "Quitter")?.Text
                                      ' The remaining-days label is read while the refusal is
                                      ' shown and must still be empty.
                                      jours = f.LabelBoxJourRestant.Text
                                      Cliquer(Bouton(w, "Quitter"))
                                  End Sub)
            ' Clicking Quitter leads to the "Accès refusé" message, after which the program ends
            ' and the form is disposed.
            automate.Repondre("Accès refusé")

            Application.Run(f)

            Assert.True(automate.Termine, String.Join(" | ", automate.Vues))
        End Using
        Assert.Equal(Color.Red, couleur)
        Assert.Equal("Quitter", texteBouton)
        Assert.Equal("", jours)
        Assert.False(utilisable)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub DemarrageEnregistre_LeServeurRefuse_AccesRefuseEtFin()
        DemarrerEtVoirLeRefus("Licence refusée")
    End Sub

    <Fact>
    Public Sub ServeurMuet_EstUnRefus()
        Dim adresse As String = Environment.GetEnvironmentVariable("URL_SERVEUR_LICENCE")
        Try
            ' Port 1 on the loopback address is used so that the licence request gets no answer,
            ' and that silence must count as a refusal.
            Environment.SetEnvironmentVariable("URL_SERVEUR_LICENCE", "http://127.0.0.1:1/quasavio/check_licence.php")
            DemarrerEtVoirLeRefus("n'a pas pu être joint")
        Finally
            ' The former value is restored even on failure, so later tests use the usual licence
            ' address.
            Environment.SetEnvironmentVariable("URL_SERVEUR_LICENCE", adresse)
        End Try
    End Sub

End Class
