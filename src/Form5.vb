Imports System.IO
Imports System.Xml.Serialization

Public Class Form5

    ''' <summary>
    ''' Per-user file under the roaming AppData folder. The instance methods and the shared checks
    ''' read this same path, so a different path here would make registration look missing.
    ''' </summary>
    Private Shared ReadOnly CheminEnregistrement As String =
        Path.Combine(
            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
            "SOLTENOR",
            "enregistrement.xml")

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor and public read/write properties.
    ''' Renaming a property renames its XML element, and existing files would then load that value
    ''' as Nothing.
    ''' </summary>
    <Serializable>
    Public Class Enregistrement
        Public Property MachineId As String
        Public Property Societe As String
        Public Property SiteInternet As String
        Public Property Nom As String
        Public Property Prenom As String
        Public Property Adresse As String
        Public Property CodePostal As String
        Public Property Ville As String
        Public Property TelephoneFixe As String
        Public Property TelephoneMobile As String
        Public Property Mail As String
        Public Property MachineFingerprint As String


    End Class


    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ChargerEnregistrement()
    End Sub

    Private Sub BouttonValider_Click(sender As Object, e As EventArgs) Handles BouttonValider.Click

        ' Vérifs de base
        If Not ChampsValides() Then
            ' ChampsValides has already told the user what is wrong, so nothing is written here.
            Return
        End If

        Try
            ' 1) Créer le dossier SOLTENOR s'il n'existe pas
            Dim dossier As String = Path.GetDirectoryName(CheminEnregistrement)
            If Not Directory.Exists(dossier) Then
                Directory.CreateDirectory(dossier)
            End If


            ' 2) Récupérer l'identifiant unique de la machine
            Dim machineId As String = Form5.ObtenirMachineId()
            If String.IsNullOrWhiteSpace(machineId) Then
                ' si, pour une raison X, ça renvoie vide, on met un GUID pour ne pas bloquer
                machineId = System.Guid.NewGuid().ToString()
            End If

            ' 3) Remplir l'objet Enregistrement (modèle de votre classe)
            Dim empreinte As String = Form5.ObtenirEmpreinteMachine()

            ' Values are trimmed before saving. ChampsValides already rejected whitespace-only
            ' fields, so none is stored empty.
            Dim infos As New Form5.Enregistrement() With {
            .MachineId = machineId,
            .MachineFingerprint = empreinte,
            .Societe = TextBoxEnregostreSociete.Text.Trim(),
            .SiteInternet = TextBoxEnregostreSiteInternet.Text.Trim(),
            .Nom = TextBoxEnregostreNom.Text.Trim(),
            .Prenom = TextBoxEnregostrePrénom.Text.Trim(),
            .Adresse = TextBoxEnregostreAdresse.Text.Trim(),
            .CodePostal = TextBoxEnregostreCodePostal.Text.Trim(),
            .Ville = TextBoxEnregostreVille.Text.Trim(),
            .TelephoneFixe = TextBoxEnregostreTelephoneFixe.Text.Trim(),
            .TelephoneMobile = TextBoxEnregostreTelephoneMobile.Text.Trim(),
            .Mail = TextBoxEnregostreMail.Text.Trim()
            }

            ' 4) Sérialiser cet objet dans enregistrement.xml
            Dim serializer As New XmlSerializer(GetType(Form5.Enregistrement))

            ' False overwrites the file, so each save replaces the whole record.
            Using writer As New StreamWriter(CheminEnregistrement, False)
                serializer.Serialize(writer, infos)
            End Using

            ' 5) Confirmer à l'utilisateur et fermer le formulaire
            MessageBox.Show(
            "Informations enregistrées avec succès.",
            "Enregistrement",
            MessageBoxButtons.OK,
            MessageBoxIcon.Information)

            ' → on signale que l'enregistrement est OK
            Me.DialogResult = DialogResult.OK
            ' DialogResult is set before Close so a caller using ShowDialog can tell a saved
            ' registration (OK) from Cancel.
            Me.Close()

        Catch ex As Exception
            ' On failure the form stays open and DialogResult is not set to OK, so the user can
            ' correct and retry.
            MessageBox.Show(
            "Erreur pendant l'enregistrement :" & vbCrLf & ex.Message,
            "Erreur",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub BouttonAnnuler_Click(sender As Object, e As EventArgs) Handles BouttonAnnuler.Click
        ' On indique juste la décision
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function ChampsValides() As Boolean

        ' 1) Vérifier que les champs obligatoires sont remplis
        Dim champsRemplis As Boolean =
        (Not String.IsNullOrWhiteSpace(TextBoxEnregostreSociete.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostreSiteInternet.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostreNom.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostrePrénom.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostreAdresse.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostreCodePostal.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostreVille.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostreTelephoneFixe.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostreTelephoneMobile.Text) AndAlso
         Not String.IsNullOrWhiteSpace(TextBoxEnregostreMail.Text))

        If Not champsRemplis Then
            MessageBox.Show(
            "Veuillez renseigner tous les champs.",
            "Informations manquantes",
            MessageBoxButtons.OK,
            MessageBoxIcon.Warning)
            Return False
        End If

        ' 2) Vérifier que l'e-mail a un format simple valide
        Dim mail As String = TextBoxEnregostreMail.Text.Trim()

        ' Only requires an "@" and a "." somewhere, for example "a.b@c" passes.
        ' EnregistrementEstComplet checks only for "@".
        If Not mail.Contains("@") OrElse Not mail.Contains(".") Then
            MessageBox.Show(
            "Veuillez saisir une adresse e-mail valide.",
            "Adresse e-mail",
            MessageBoxButtons.OK,
            MessageBoxIcon.Warning)
            TextBoxEnregostreMail.Focus()
            Return False
        End If

        Return True
    End Function



    Private Sub ChargerEnregistrement()

        Try
            If Not File.Exists(CheminEnregistrement) Then
                Return
            End If

            Dim serializer As New XmlSerializer(GetType(Form5.Enregistrement))
            Using reader As New StreamReader(CheminEnregistrement)
                ' MachineId and MachineFingerprint are not shown in the form. They are recomputed
                ' on every save.
                Dim infos As Form5.Enregistrement = DirectCast(serializer.Deserialize(reader), Form5.Enregistrement)

                If infos Is Nothing Then Return

                TextBoxEnregostreSociete.Text = infos.Societe
                TextBoxEnregostreSiteInternet.Text = infos.SiteInternet
                TextBoxEnregostreNom.Text = infos.Nom
                TextBoxEnregostrePrénom.Text = infos.Prenom
                TextBoxEnregostreAdresse.Text = infos.Adresse
                TextBoxEnregostreCodePostal.Text = infos.CodePostal
                TextBoxEnregostreVille.Text = infos.Ville
                TextBoxEnregostreTelephoneFixe.Text = infos.TelephoneFixe
                TextBoxEnregostreTelephoneMobile.Text = infos.TelephoneMobile
                TextBoxEnregostreMail.Text = infos.Mail
            End Using

        Catch ex As Exception
            ' A corrupt file only warns. The form still opens with empty fields, and saving
            ' overwrites the file.
            MessageBox.Show(
            "Impossible de charger les informations d'enregistrement." & vbCrLf & ex.Message,
            "Enregistrement",
            MessageBoxButtons.OK,
            MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Any read or parse error counts as "not registered". MachineFingerprint is not required here,
    ''' so a record with an empty fingerprint still passes.
    ''' </summary>
    Public Shared Function EnregistrementEstComplet() As Boolean
        Try
            If Not IO.File.Exists(CheminEnregistrement) Then Return False

            Dim serializer As New XmlSerializer(GetType(Enregistrement))
            Dim infos As Enregistrement

            Using reader As New IO.StreamReader(CheminEnregistrement)
                infos = DirectCast(serializer.Deserialize(reader), Enregistrement)
            End Using

            If infos Is Nothing Then Return False

            ' Vérification ultra-stricte : tout doit être rempli
            If String.IsNullOrWhiteSpace(infos.MachineId) Then Return False
            If String.IsNullOrWhiteSpace(infos.Societe) Then Return False
            If String.IsNullOrWhiteSpace(infos.SiteInternet) Then Return False
            If String.IsNullOrWhiteSpace(infos.Nom) Then Return False
            If String.IsNullOrWhiteSpace(infos.Prenom) Then Return False
            If String.IsNullOrWhiteSpace(infos.Adresse) Then Return False
            If String.IsNullOrWhiteSpace(infos.CodePostal) Then Return False
            If String.IsNullOrWhiteSpace(infos.Ville) Then Return False
            If String.IsNullOrWhiteSpace(infos.TelephoneFixe) Then Return False
            If String.IsNullOrWhiteSpace(infos.TelephoneMobile) Then Return False
            If String.IsNullOrWhiteSpace(infos.Mail) Then Return False
            If Not infos.Mail.Contains("@") Then Return False

            Return True

        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing both when the file is absent and when it cannot be read, so callers cannot
    ''' tell the two apart.
    ''' </summary>
    Public Shared Function LireEnregistrement() As Enregistrement
        Try
            If Not File.Exists(CheminEnregistrement) Then Return Nothing

            Dim serializer As New XmlSerializer(GetType(Enregistrement))
            Using reader As New StreamReader(CheminEnregistrement)
                Return DirectCast(serializer.Deserialize(reader), Enregistrement)
            End Using

        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lookup order is machine.id, then the MachineId stored in enregistrement.xml, then a new
    ''' GUID. The result is always a GUID in its standard lowercase hyphenated form, whatever the
    ''' stored text looked like.
    ''' </summary>
    Public Shared Function ObtenirMachineId() As String
        Try
            Dim dossier As String = IO.Path.Combine(
            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
            "SOLTENOR")

            ' S'assurer que le dossier existe
            If Not IO.Directory.Exists(dossier) Then
                IO.Directory.CreateDirectory(dossier)
            End If

            Dim cheminFichierId As String =
            IO.Path.Combine(dossier, "machine.id")

            ' 1) Si un fichier machine.id existe déjà avec un GUID valide → on le réutilise
            If IO.File.Exists(cheminFichierId) Then
                Dim texte As String = IO.File.ReadAllText(cheminFichierId).Trim()
                Dim existingGuid As Guid
                ' A machine.id whose text is not a GUID is ignored here and overwritten further
                ' down.
                If Guid.TryParse(texte, existingGuid) Then
                    Return existingGuid.ToString()
                End If
            End If

            ' 2) Sinon, si l'enregistrement déjà complété a un MachineId, on le récupère et on le sauvegarde dans machine.id
            If IO.File.Exists(CheminEnregistrement) Then
                Try
                    Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(Form5.Enregistrement))
                    Using reader As New IO.StreamReader(CheminEnregistrement)
                        Dim infos As Form5.Enregistrement =
                        DirectCast(serializer.Deserialize(reader), Form5.Enregistrement)

                        If infos IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(infos.MachineId) Then
                            Dim existingInDossier As String = infos.MachineId.Trim()
                            Dim guidFromXml As Guid
                            If Guid.TryParse(existingInDossier, guidFromXml) Then
                                ' On fixe cet ID dans machine.id pour les prochains lancements
                                IO.File.WriteAllText(cheminFichierId, guidFromXml.ToString())
                                Return guidFromXml.ToString()
                            End If
                        End If
                    End Using
                Catch
                    ' En cas de XML corrompu, on ignore et on passera à la création d’un nouvel ID
                End Try
            End If

            ' 3) Aucun ID existant trouvé → on crée un nouveau GUID, on le stocke et on l’utilise
            Dim nouveau As String = Guid.NewGuid().ToString()
            ' If this write fails, the outer Catch returns a different, unsaved GUID, so the ID
            ' can change from one launch to the next.
            IO.File.WriteAllText(cheminFichierId, nouveau)
            Return nouveau

        Catch
            ' En cas d’erreur inattendue, on retourne un GUID temporaire
            Return Guid.NewGuid().ToString()
        End Try
    End Function


    ''' <summary>
    ''' Calcule une empreinte unique de la machine (MachineGuid, ou à défaut nom machine + domaine),
    ''' hachée en SHA-256. Cette empreinte ne dépend pas de enregistrement.xml.
    ''' </summary>
    Public Shared Function ObtenirEmpreinteMachine() As String
        ' The fingerprint is "SOLTENOR|" plus the upper-cased MachineGuid, hashed with SHA-256.
        ' Upper-casing makes the value's letter case irrelevant. A 32-byte hash gives 64 hex
        ' characters.
        Try
            Dim machineGuid As String = ""

            ' Lecture du MachineGuid depuis le registre Windows
            Try
                Using key As Microsoft.Win32.RegistryKey =
                    Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Cryptography", False)

                    If key IsNot Nothing Then
                        Dim val As Object = key.GetValue("MachineGuid")
                        If val IsNot Nothing Then
                            machineGuid = val.ToString().Trim()
                        End If
                    End If
                End Using
            Catch
                machineGuid = ""
            End Try

            ' Si le MachineGuid n'est pas récupéré, on prend une valeur de fallback
            If String.IsNullOrWhiteSpace(machineGuid) Then
                ' This fallback changes if the machine is renamed or changes domain, so the
                ' fingerprint changes too.
                machineGuid = Environment.MachineName & "|" & Environment.UserDomainName
            End If

            ' Construction de l'empreinte brute
            ' (ajout d'un préfixe constant pour rendre l'empreinte propre à votre application)
            Dim raw As String =
                "SOLTENOR|" & machineGuid.Trim().ToUpperInvariant()

            ' Calcul du SHA-256
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(raw)

            Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
                Dim hash As Byte() = sha.ComputeHash(bytes)

                ' Conversion du hash en hexadécimal minuscule
                Dim sb As New System.Text.StringBuilder()
                For Each b As Byte In hash
                    ' "x2" writes two lowercase hex digits per byte, for example 10 gives "0a",
                    ' which keeps the length fixed at 64.
                    sb.Append(b.ToString("x2"))
                Next

                ' An empty string is returned only on failure. It is then saved as is in
                ' MachineFingerprint.
                Return sb.ToString()
            End Using

        Catch
            ' En cas d'erreur inattendue, on retourne une chaîne vide.
            ' (Pas grave : l'application devra gérer ce cas si besoin)
            Return ""
        End Try
    End Function

End Class
