' Holds the main form's helper code. Price lookups choose a catalogue price from each equipment
' combo's text, using the after-sales variant when the kit combo reads "SAV", and parsers turn
' typed fields into numbers for totals computed elsewhere. Saving copies client fields, combo
' indices and the price fields into an AppConfig serialized as XML beside the executable, and
' loading restores them in an order that keeps recalculation consistent. Input events rerun VAT
' selection and totals, and unticking either service checkbox asks for confirmation first. One
' factory builds every About window, which callers then adapt by finding its named controls,
' including a startup variant that stays locked until the server licence check sets shared flags.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class Form1

#Region "Méthodes utilitaires"
    ' ==========================================================================
    ' OPTIMISATION PDF : MÉTHODE D'AJOUT DES FINANCES
    ' ==========================================================================
    Private Sub AjouterFinances(doc As iTextSharp.text.Document, ht As Decimal, tva As Decimal, ttc As Decimal, fS As iTextSharp.text.Font, fB As iTextSharp.text.Font)
        ' Builds a two-column totals block: the label goes in the left cell and the amount in the
        ' right cell, one row per figure, added to the document at the current position.
        Dim t As New iTextSharp.text.pdf.PdfPTable(2)
        ' The table (40 % of the page width) sits against the right margin.
        t.WidthPercentage = 40 : t.HorizontalAlignment = iTextSharp.text.Element.ALIGN_RIGHT
        ' "C2" formats with the current thread culture's currency symbol and two decimals, so the
        ' same value prints differently on machines with different regional settings.
        t.AddCell(New iTextSharp.text.Phrase("Total HT :", fS)) : t.AddCell(New iTextSharp.text.Phrase(ht.ToString("C2"), fS))
        t.AddCell(New iTextSharp.text.Phrase("TVA :", fS)) : t.AddCell(New iTextSharp.text.Phrase(tva.ToString("C2"), fS))
        ' Only the TTC row uses the bold font, which makes the final amount stand out from the HT
        ' and VAT rows above it.
        t.AddCell(New iTextSharp.text.Phrase("Total TTC :", fB)) : t.AddCell(New iTextSharp.text.Phrase(ttc.ToString("C2"), fB))
        doc.Add(t)
    End Sub

    ''' <summary>
    ''' Turns the VAT combo text into a fraction by stripping "%" and turning a comma into a dot,
    ''' then parsing with the invariant culture: "20 %" gives 0.2 and "5,5%" gives 0.055. Empty or
    ''' unparseable text returns 0, so the rate counts as no VAT rather than raising an error.
    ''' </summary>
    Private Function ObtenirTauxTVA(comboTVA As ComboBox) As Decimal
        Dim texte As String = comboTVA.Text.Replace("%", "").Replace(",", ".").Trim()
        Dim taux As Decimal = 0
        If Decimal.TryParse(texte, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, taux) Then
            Return taux / 100
        End If
        Return 0
    End Function

    Private Function EstModeSAV() As Boolean
        ' The match is exact after trimming and upper-casing: " sav " counts as after-sales mode,
        ' but a kit text that only contains SAV among other words does not. Every price lookup
        ' below except the kit amount depends on this test.
        Return ComboBoxKitSolaire.Text.Trim().ToUpper() = "SAV"
    End Function

    Private Function ObtenirPrixOnd() As Decimal
        ' Tests run in order and the first substring match wins. Text matching none of the sizes
        ' returns 0, so that item adds nothing to the totals.
        If comboboxOnduleur.Text.Contains("3.5") Then Return If(EstModeSAV(), pOnd3K5SAV, pOnd3K5)
        If comboboxOnduleur.Text.Contains("15K") Then Return If(EstModeSAV(), pOnd15SAV, pOnd15)
        If comboboxOnduleur.Text.Contains("10K") Then Return If(EstModeSAV(), pOnd10SAV, pOnd10)
        Return 0
    End Function

    Private Function ObtenirPrixPan() As Decimal
        ' Picks the 600 W or 700 W panel price, base or after-sales. Any other text gives 0.
        If comboboxPanneauSolaire.Text.Contains("600") Then Return If(EstModeSAV(), pPan600SAV, pPan600)
        If comboboxPanneauSolaire.Text.Contains("700") Then Return If(EstModeSAV(), pPan700SAV, pPan700)
        Return 0
    End Function

    Private Function ObtenirPrixBat() As Decimal
        ' The "15K" test must come before "5K", because "15K" contains "5K". Checked the other way
        ' round, a 15K battery would be priced as a 5K one.
        If comboboxBatterie.Text.Contains("15K") Then Return If(EstModeSAV(), pBat15KSAV, pBat15K)
        If comboboxBatterie.Text.Contains("10K") Then Return If(EstModeSAV(), pBat10KSAV, pBat10K)
        If comboboxBatterie.Text.Contains("5K") Then Return If(EstModeSAV(), pBat5KSAV, pBat5K)
        Return 0
    End Function

    Private Function ObtenirPrixCofPv() As Decimal
        ' Chooses between the two PV box variants by substring. A combo with neither code prices
        ' at 0.
        If comboboxCoffretPv.Text.Contains("1E1S") Then Return If(EstModeSAV(), pCofPv1E1SSAV, pCofPv1E1S)
        If comboboxCoffretPv.Text.Contains("2E2S") Then Return If(EstModeSAV(), pCofPv2E2SSAV, pCofPv2E2S)
        Return 0
    End Function

    Private Function ObtenirPrixCofBat() As Decimal
        ' Chooses between the two battery box variants, with the same zero fallback as the other
        ' lookups.
        If comboboxCoffretBatterie.Text.Contains("2E1S") Then Return If(EstModeSAV(), pCofBat2E1SSAV, pCofBat2E1S)
        If comboboxCoffretBatterie.Text.Contains("4E3S") Then Return If(EstModeSAV(), pCofBat4E3SSAV, pCofBat4E3S)
        Return 0
    End Function

    Private Function ObtenirPrixCofAc() As Decimal
        ' The AC box has a single model, so the combo text is never read and only after-sales mode
        ' changes the price.
        Return If(EstModeSAV(), pCofAcSAV, pCofAc)
    End Function

    ''' <summary>
    ''' Returns the complement amount for the selected kit. The after-sales price variants play no
    ''' part here. Sizes are tested before "SAV" and "CARPORT", so a text such as "6K SAV" returns
    ''' the 6K complement. This "SAV" test is case-sensitive and looks for a substring, unlike the
    ''' check in EstModeSAV.
    ''' </summary>
    Private Function ObtenirMontantKit() As Decimal
        Dim kitTexte As String = ComboBoxKitSolaire.Text
        If kitTexte.Contains("3.5") Then Return pComp3K5
        If kitTexte.Contains("6K") Then Return pComp6K
        If kitTexte.Contains("9K") Then Return pComp9K
        If kitTexte.Contains("12K") Then Return pComp12K
        If kitTexte.Contains("15K") Then Return pComp15K
        If kitTexte.Contains("20K") Then Return pComp20K
        If kitTexte.Contains("28K") Then Return pComp28K
        If kitTexte.Contains("SAV") Then Return pCompSav
        If kitTexte.Contains("CARPORT") Then Return pCompCarport
        Return 0
    End Function

    Public Function RecupererQte(t As String) As Integer
        ' Parses with the current culture and the default integer style, which allows surrounding
        ' spaces. Empty or non-numeric text leaves q at 0.
        Dim q As Integer = 0 : Integer.TryParse(t, q) : Return q
    End Function

    Private Function ObtenirDecimal(t As String) As Decimal
        ' Strips the euro sign and the m² unit and tries French formatting first, so "12,5 m²"
        ' becomes 12.5. If that parse fails, commas become dots and the invariant culture is
        ' tried. Anything still unparseable returns 0.
        Dim texte As String = t.Replace("€", "").Replace("m²", "").Trim()
        Dim v As Decimal
        If Decimal.TryParse(texte, Globalization.NumberStyles.Any, Globalization.CultureInfo.GetCultureInfo("fr-FR"), v) Then Return v
        If Decimal.TryParse(texte.Replace(",", "."), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, v) Then Return v
        Return 0
    End Function

    ' ==========================================================================
    ' GESTION DE LA CONFIGURATION (XML)
    ' ==========================================================================
    Private Sub EnregistrerConfigurationAuto()
        ' A save that cannot write shows an error message.
        Try
            ' Snapshot of the form: client identity, the displayed electrical labels, each combo's
            ' SelectedIndex (-1 when nothing is selected), then every base and after-sales price,
            ' labour and complement field. ChargerConfigDirect reads the same properties back, so
            ' a field added here must be restored there as well.
            Dim c As New AppConfig()
            c.Nom = TextBoxNom.Text : c.Prenom = TextBoxPrenom.Text : c.Adresse = TextBoxAdresse.Text : c.CP = TextBoxCodePostal.Text
            c.Ville = TextBoxVille.Text : c.TelFixe = TextBoxTelephoneFixe.Text : c.TelMob = TextBoxTelephoneMobile.Text : c.Mail = TextBoxMail.Text
            c.SurfaceToiture = TextBoxSurfaceToiture.Text
            c.CompteurType = LabelDisjoncteurMonoTriphase.Text : c.Amperage = LabelAmperageDisjoncteur.Text : c.DistanceEdf = LabelDistanceEdfPhotovoltaique.Text
            c.IdxOnd = comboboxOnduleur.SelectedIndex : c.IdxQteOnd = comboboxQteOnduleur.SelectedIndex
            c.IdxPan = comboboxPanneauSolaire.SelectedIndex : c.IdxQtePan = comboboxQtePanneauxSolaire.SelectedIndex
            c.IdxBat = comboboxBatterie.SelectedIndex : c.IdxQteBat = comboboxQteBatterie.SelectedIndex
            c.IdxCofPv = comboboxCoffretPv.SelectedIndex : c.IdxQteCofPv = comboboxQteCoffretPv.SelectedIndex
            c.IdxCofBat = comboboxCoffretBatterie.SelectedIndex : c.IdxQteCofBat = comboboxQteCoffretBatterie.SelectedIndex
            c.IdxCofAc = comboboxCoffretAc.SelectedIndex : c.IdxQteCofAc = comboboxQteCoffretAc.SelectedIndex
            c.IdxTva = comboboxTauxTva.SelectedIndex : c.IdxTvaDistributeur = ComboBoxTvaDistributeur.SelectedIndex
            c.IdxTvaElectricien = ComboBoxTvaElectricien.SelectedIndex : c.IdxTvaPoseur = ComboBoxTvaPoseur.SelectedIndex : c.IdxKit = ComboBoxKitSolaire.SelectedIndex
            c.PrixOnduleur3K5 = pOnd3K5 : c.PrixOnduleur15 = pOnd15 : c.PrixOnduleur10 = pOnd10
            c.PrixPanneauSolaire600W = pPan600 : c.PrixPanneauSolaire700W = pPan700
            c.PrixBatterie5K = pBat5K : c.PrixBatterie10K = pBat10K : c.PrixBatterie15K = pBat15K
            c.PrixCoffretPv1E1S = pCofPv1E1S : c.PrixCoffretPv2E2S = pCofPv2E2S
            c.PrixCoffretBatterie2E1S = pCofBat2E1S : c.PrixCoffretBatterie4E3S = pCofBat4E3S : c.PrixCoffretAc = pCofAc
            c.PrixOnduleur3K5SAV = pOnd3K5SAV : c.PrixOnduleur10SAV = pOnd10SAV : c.PrixOnduleur15SAV = pOnd15SAV
            c.PrixPanneauSolaire600WSAV = pPan600SAV : c.PrixPanneauSolaire700WSAV = pPan700SAV
            c.PrixBatterie5KSAV = pBat5KSAV : c.PrixBatterie10KSAV = pBat10KSAV : c.PrixBatterie15KSAV = pBat15KSAV
            c.PrixCoffretPv1E1SSAV = pCofPv1E1SSAV : c.PrixCoffretPv2E2SSAV = pCofPv2E2SSAV
            c.PrixCoffretBatterie2E1SSAV = pCofBat2E1SSAV : c.PrixCoffretBatterie4E3SSAV = pCofBat4E3SSAV : c.PrixCoffretAcSAV = pCofAcSAV
            c.Prix3G16 = pPrix3G16 : c.Prix3G25 = pPrix3G25 : c.Longeur3G25 = pLongeur3G25
            c.MoOnduleur = pMoOnd : c.MoBatterie = pMoBat : c.MoCoffretBatterie = pMoCofBat
            c.MoCoffretPv = pMoCofPv : c.MoCoffretAc = pMoCofAc : c.MoPoseur = pMoPoseur : c.PourcentageGestionKit = pPourcentageGestionKit
            c.ComplementSav = pCompSav : c.Complement3K5 = pComp3K5 : c.Complement6K = pComp6K : c.Complement9K = pComp9K
            c.Complement12K = pComp12K : c.Complement15K = pComp15K : c.Complement20K = pComp20K : c.Complement28K = pComp28K
            c.ComplementCarport = pCompCarport : c.SurfacePanneau600W = pSurfacePanneau600W : c.SurfacePanneau700W = pSurfacePanneau700W
            ' The file always sits in the executable's folder under a fixed name. StreamWriter
            ' replaces any earlier content, so only the latest snapshot is kept.
            Dim fp As String = IO.Path.Combine(Application.StartupPath, "config.xml")
            Using writer As New StreamWriter(fp)
                ' XmlSerializer writes AppConfig's public read/write members. If the folder cannot
                ' be written, the exception reaches the Catch below and is shown to the user.
                Dim s As New System.Xml.Serialization.XmlSerializer(GetType(AppConfig))
                s.Serialize(writer, c)
            End Using
        Catch ex As Exception
            MessageBox.Show("Erreur de sauvegarde : " & ex.Message, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a configuration from the given path. Prices go in first because setting combo indices
    ''' and some text boxes raises events that recalculate totals from those prices. If the file is
    ''' missing or malformed, or any assignment throws, the empty Catch skips the rest silently and
    ''' leaves the form partly updated, with no message.
    ''' </summary>
    Private Sub ChargerConfigDirect(p As String)
        Try
            Using reader As New StreamReader(p)
                Dim s As New System.Xml.Serialization.XmlSerializer(GetType(AppConfig))
                Dim c As AppConfig = CType(s.Deserialize(reader), AppConfig)

                ' Restores the base and after-sales prices, labour rates, kit percentage,
                ' complements and panel surfaces into the fields the price lookups read.
                pOnd3K5 = c.PrixOnduleur3K5 : pOnd15 = c.PrixOnduleur15 : pOnd10 = c.PrixOnduleur10
                pPan600 = c.PrixPanneauSolaire600W : pPan700 = c.PrixPanneauSolaire700W
                pBat5K = c.PrixBatterie5K : pBat10K = c.PrixBatterie10K : pBat15K = c.PrixBatterie15K
                pCofPv1E1S = c.PrixCoffretPv1E1S : pCofPv2E2S = c.PrixCoffretPv2E2S
                pCofBat2E1S = c.PrixCoffretBatterie2E1S : pCofBat4E3S = c.PrixCoffretBatterie4E3S : pCofAc = c.PrixCoffretAc
                pOnd3K5SAV = c.PrixOnduleur3K5SAV : pOnd10SAV = c.PrixOnduleur10SAV : pOnd15SAV = c.PrixOnduleur15SAV
                pPan600SAV = c.PrixPanneauSolaire600WSAV : pPan700SAV = c.PrixPanneauSolaire700WSAV
                pBat5KSAV = c.PrixBatterie5KSAV : pBat10KSAV = c.PrixBatterie10KSAV : pBat15KSAV = c.PrixBatterie15KSAV
                pCofPv1E1SSAV = c.PrixCoffretPv1E1SSAV : pCofPv2E2SSAV = c.PrixCoffretPv2E2SSAV
                pCofBat2E1SSAV = c.PrixCoffretBatterie2E1SSAV : pCofBat4E3SSAV = c.PrixCoffretBatterie4E3SSAV : pCofAcSAV = c.PrixCoffretAcSAV
                pPrix3G16 = c.Prix3G16 : pPrix3G25 = c.Prix3G25 : pLongeur3G25 = c.Longeur3G25
                pMoOnd = c.MoOnduleur : pMoBat = c.MoBatterie : pMoCofBat = c.MoCoffretBatterie
                pMoCofPv = c.MoCoffretPv : pMoCofAc = c.MoCoffretAc : pMoPoseur = c.MoPoseur : pPourcentageGestionKit = c.PourcentageGestionKit
                pCompSav = c.ComplementSav : pComp3K5 = c.Complement3K5 : pComp6K = c.Complement6K : pComp9K = c.Complement9K
                pComp12K = c.Complement12K : pComp15K = c.Complement15K : pComp20K = c.Complement20K : pComp28K = c.Complement28K
                pCompCarport = c.ComplementCarport : pSurfacePanneau600W = c.SurfacePanneau600W : pSurfacePanneau700W = c.SurfacePanneau700W

                ' Client fields are restored next. None of these text boxes is wired to
                ' recalculation, so filling them triggers no totals update.
                TextBoxNom.Text = c.Nom
                TextBoxPrenom.Text = c.Prenom
                TextBoxAdresse.Text = c.Adresse
                TextBoxCodePostal.Text = c.CP
                TextBoxVille.Text = c.Ville
                TextBoxTelephoneFixe.Text = c.TelFixe
                TextBoxTelephoneMobile.Text = c.TelMob
                TextBoxMail.Text = c.Mail
                TextBoxSurfaceToiture.Text = c.SurfaceToiture
                LabelDisjoncteurMonoTriphase.Text = c.CompteurType
                LabelAmperageDisjoncteur.Text = c.Amperage
                LabelDistanceEdfPhotovoltaique.Text = c.DistanceEdf
                ' Showing the stored cable length raises TextChanged on that box, which already
                ' runs a recalculation with the prices restored above.
                TextBoxLongeur3g25.Text = pLongeur3G25.ToString()

                ' Each SelectedIndex assignment fires DeclencherCalcul. An index outside the
                ' combo's item range throws, which ends the load at that combo.
                comboboxOnduleur.SelectedIndex = c.IdxOnd
                comboboxQteOnduleur.SelectedIndex = c.IdxQteOnd
                comboboxPanneauSolaire.SelectedIndex = c.IdxPan
                comboboxQtePanneauxSolaire.SelectedIndex = c.IdxQtePan
                comboboxBatterie.SelectedIndex = c.IdxBat
                comboboxQteBatterie.SelectedIndex = c.IdxQteBat
                comboboxCoffretPv.SelectedIndex = c.IdxCofPv
                comboboxQteCoffretPv.SelectedIndex = c.IdxQteCofPv
                comboboxCoffretBatterie.SelectedIndex = c.IdxCofBat
                comboboxQteCoffretBatterie.SelectedIndex = c.IdxQteCofBat
                comboboxCoffretAc.SelectedIndex = c.IdxCofAc
                comboboxQteCoffretAc.SelectedIndex = c.IdxQteCofAc
                comboboxTauxTva.SelectedIndex = c.IdxTva
                ComboBoxTvaDistributeur.SelectedIndex = c.IdxTvaDistributeur
                ComboBoxTvaElectricien.SelectedIndex = c.IdxTvaElectricien
                ComboBoxTvaPoseur.SelectedIndex = c.IdxTvaPoseur
                ' The kit combo is restored last because its text decides after-sales mode for
                ' every price lookup. Its change event gives a final recalculation with the
                ' correct mode after the earlier ones used the previous kit.
                ComboBoxKitSolaire.SelectedIndex = c.IdxKit
            End Using
            ' Runs only after every assignment above has succeeded and the file has been closed.
            UpdatePowerLabels()
        Catch
        End Try
    End Sub

    ' ==========================================================================
    ' GESTION DES ÉVÉNEMENTS GÉNÉRIQUES ET INTERFACE UTILISATEUR
    ' ==========================================================================
    Private Sub DeclencherCalcul(sender As Object, e As EventArgs) Handles ComboBoxKitSolaire.SelectedIndexChanged, comboboxOnduleur.SelectedIndexChanged, comboboxPanneauSolaire.SelectedIndexChanged, comboboxBatterie.SelectedIndexChanged, comboboxCoffretBatterie.SelectedIndexChanged, comboboxCoffretAc.SelectedIndexChanged, comboboxQteOnduleur.SelectedIndexChanged, comboboxQteBatterie.SelectedIndexChanged, comboboxCoffretPv.SelectedIndexChanged, comboboxQteCoffretBatterie.SelectedIndexChanged, comboboxQteCoffretAc.SelectedIndexChanged, comboboxQtePanneauxSolaire.SelectedIndexChanged, comboboxQteCoffretPv.SelectedIndexChanged, TextBoxSurfaceToiture.TextChanged, TextBoxLongeur3g25.TextChanged, ComboBoxTvaPoseur.SelectedIndexChanged, ComboBoxTvaElectricien.SelectedIndexChanged, ComboBoxTvaDistributeur.SelectedIndexChanged
        ' VAT selection runs first so that the totals computed next use the rate it sets.
        AppliquerTVAAutomatique()
        CalculerTousLesTotaux()
    End Sub

    ''' <summary>
    ''' Clears only the client identity fields. Roof surface and equipment choices stay as they are,
    ''' and since none of these boxes triggers recalculation, totals stay unchanged.
    ''' </summary>
    Private Sub BoutonEffacerClient_Click(sender As Object, e As EventArgs) Handles BoutonEffacerClient.Click
        TextBoxNom.Clear() : TextBoxPrenom.Clear() : TextBoxAdresse.Clear()
        TextBoxCodePostal.Clear() : TextBoxVille.Clear()
        TextBoxTelephoneMobile.Clear() : TextBoxTelephoneFixe.Clear() : TextBoxMail.Clear()
        TextBoxNom.Focus()
    End Sub
#Region "A propos"

    ' =========================================================
    ' RÉCUPÉRATION DE LA VERSION PUBLIÉE PAR CLICKONCE
    ' =========================================================
    Private Function ObtenirVersionClickOnce() As String
        ' Uses the deployment's published version when the app was network-deployed, otherwise the
        ' assembly's product version. Any failure while querying the deployment also falls back to
        ' the product version.
        Try
            If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
                Dim version As Version = System.Deployment.Application.ApplicationDeployment _
            .CurrentDeployment.CurrentVersion

                Return version.ToString()
            End If

            Return Application.ProductVersion

        Catch
            Return Application.ProductVersion

        End Try
    End Function

    ''' <summary>
    ''' On unticking, a warning dialog appears. Cancel re-ticks the box, which raises this handler
    ''' again with Checked True, so the inner call skips the dialog and recalculates, and the outer
    ''' call then exits. Ticking the box, or confirming with OK, recalculates directly.
    ''' </summary>
    Private Sub CheckBoxPrestationPoseurPanneauxSolaire_CheckedChanged(
    sender As Object,
    e As EventArgs
) Handles CheckBoxPrestationPoseurPanneauxSolaire.CheckedChanged

        ' Ne réagit que lorsque la case est décochée.
        ' Lorsque la case est cochée, l'application continue son comportement habituel.
        If CheckBoxPrestationPoseurPanneauxSolaire.Checked = False Then

            Dim reponse As DialogResult = MessageBox.Show(
            "Attention : vous avez désactivé l'option de pose des panneaux par un professionnel." & vbCrLf & vbCrLf &
            "Cela entraînera la perte de la garantie ""ROSEN""." & vbCrLf &
            "Vous risquez également la perte de la protection infiltration et dégâts des eaux de votre assureur." & vbCrLf & vbCrLf &
            "Cliquez sur OK pour valider ou sur Annuler pour conserver l'option.",
            "Avertissement important",
            MessageBoxButtons.OKCancel,
            MessageBoxIcon.Exclamation
        )

            If reponse = DialogResult.Cancel Then
                ' Remet immédiatement la case à cocher sans appliquer la modification.
                CheckBoxPrestationPoseurPanneauxSolaire.Checked = True
                Exit Sub
            End If

        End If

        ' L'utilisateur a validé : l'application effectue alors son action habituelle.
        CalculerTousLesTotaux()

    End Sub
    ''' <summary>
    ''' Same confirm-or-restore flow as the panel-installer checkbox: Cancel re-ticks the box and
    ''' totals are recalculated through the re-entrant event.
    ''' </summary>
    Private Sub CheckBoxPrestationInstallationElectrique_CheckedChanged(
    sender As Object,
    e As EventArgs
) Handles CheckBoxPrestationInstallationElectrique.CheckedChanged

        ' Ne réagit que lorsque la case est décochée.
        ' Lorsque la case est cochée, l'application continue son comportement habituel.
        If CheckBoxPrestationInstallationElectrique.Checked = False Then

            Dim reponse As DialogResult = MessageBox.Show(
            "Attention : vous avez désactivé l'option de garantie pose et branchement par un professionnel." & vbCrLf & vbCrLf &
            "Cela entraînera la perte de la garantie ""ROSEN""." & vbCrLf &
            "Vous risquez également la perte de conformité NFC-15-100 et de la garantie protection assurance." & vbCrLf & vbCrLf &
            "Cliquez sur OK pour valider ou sur Annuler pour conserver l'option.",
            "Avertissement important",
            MessageBoxButtons.OKCancel,
            MessageBoxIcon.Exclamation
        )

            If reponse = DialogResult.Cancel Then
                ' Remet immédiatement la case à cocher sans appliquer la modification.
                CheckBoxPrestationInstallationElectrique.Checked = True
                Exit Sub
            End If

        End If

        ' L'utilisateur a validé : l'application effectue alors son action habituelle.
        CalculerTousLesTotaux()

    End Sub

    ''' <summary>
    ''' Builds the shared About window without any Close behaviour: each caller finds the button by
    ''' name and attaches its own Click handler. The status label starts hidden and only the startup
    ''' variant shows it.
    ''' </summary>
    Private Function CreerFenetreAProposBase() As Form

        Dim fenetreApropos As New Form With {
        .Text = "À propos de SOLTENOR",
        .StartPosition = FormStartPosition.CenterParent,
        .FormBorderStyle = FormBorderStyle.FixedDialog,
        .MaximizeBox = False,
        .MinimizeBox = False,
        .ShowInTaskbar = False,
        .Width = 650,
        .Height = 610,
        .BackColor = Color.White
    }

        Dim lblTitre As New Label With {
        .Name = "lblTitreAPropos",
        .Text = "SOLTENOR",
        .Font = New Font(Me.Font.FontFamily, 18, FontStyle.Bold),
        .TextAlign = ContentAlignment.MiddleCenter,
        .Dock = DockStyle.Top,
        .Height = 55
    }

        Dim lblVersion As New Label With {
        .Name = "lblVersionAPropos",
        .Text = "Logiciel photovoltaïque — Version " & ObtenirVersionClickOnce(),
        .Font = New Font(Me.Font.FontFamily, 9, FontStyle.Italic),
        .TextAlign = ContentAlignment.MiddleCenter,
        .Dock = DockStyle.Top,
        .Height = 30
    }

        Dim txtInformations As New TextBox With {
        .Name = "txtInformationsAPropos",
        .Multiline = True,
        .ReadOnly = True,
        .BorderStyle = BorderStyle.FixedSingle,
        .BackColor = Color.White,
        .ForeColor = Color.Black,
        .ScrollBars = ScrollBars.Vertical,
        .Font = New Font(Me.Font.FontFamily, 10, FontStyle.Regular),
        .Dock = DockStyle.Fill,
        .TabStop = False,
        .ShortcutsEnabled = False,
        .HideSelection = True,
        .Text = "SOLTENOR" & vbCrLf &
                "1 rue de l'Exemple" & vbCrLf &
                "00000 EXEMPLEVILLE" & vbCrLf & vbCrLf &
                "Téléphone : 01 00 00 00 00" & vbCrLf &
                "E-mail : contact@entreprise.example" & vbCrLf & vbCrLf &
                "© 2026 SOLTENOR — Tous droits réservés." & vbCrLf & vbCrLf &
                "PROPRIÉTÉ INTELLECTUELLE" & vbCrLf & vbCrLf &
                "Ce logiciel, son code source, son interface, " &
                "sa documentation et les éléments originaux qui le composent " &
                "sont protégés par la législation applicable en matière de " &
                "propriété intellectuelle." & vbCrLf & vbCrLf &
                "Toute reproduction, modification, diffusion, mise à disposition " &
                "ou exploitation non autorisée, totale ou partielle, est interdite, " &
                "sous réserve des droits impératifs reconnus par la législation " &
                "applicable et des licences propres aux composants tiers utilisés " &
                "par le logiciel." & vbCrLf & vbCrLf &
                "AVERTISSEMENT" & vbCrLf & vbCrLf &
                "Les calculs, études, simulations photovoltaïques, productions " &
                "estimées, taux d'autonomie, économies, amortissements et autres " &
                "résultats fournis par cette application sont présentés à titre " &
                "indicatif." & vbCrLf & vbCrLf &
                "Les résultats réels peuvent varier notamment selon les conditions " &
                "météorologiques, l'orientation et l'inclinaison des panneaux, " &
                "les ombrages, les caractéristiques du matériel, les conditions " &
                "d'installation, les habitudes de consommation, les tarifs de " &
                "l'énergie, les conditions de rachat et l'évolution de la " &
                "réglementation." & vbCrLf & vbCrLf &
                "Ces estimations ne constituent pas une garantie contractuelle de " &
                "production, d'économie, d'autonomie ou de rentabilité." & vbCrLf &
                vbCrLf &
                "© 2026 SOLTENOR"
    }

        ' The padded panel holds the read-only text box so the text keeps a margin from the window
        ' edges.
        Dim panneauTexte As New Panel With {
        .Dock = DockStyle.Fill,
        .Padding = New Padding(20, 10, 20, 10)
    }

        panneauTexte.Controls.Add(txtInformations)

        Dim lblEtatServeur As New Label With {
        .Name = "lblEtatServeurAPropos",
        .AutoSize = False,
        .Height = 55,
        .Dock = DockStyle.Bottom,
        .TextAlign = ContentAlignment.MiddleCenter,
        .Font = New Font(Me.Font.FontFamily, 9, FontStyle.Bold),
        .Text = "",
        .Visible = False
    }

        Dim btnFermer As New Button With {
        .Name = "btnFermerAPropos",
        .Text = "Fermer",
        .Width = 150,
        .Height = 34
    }

        Dim panneauBouton As New Panel With {
        .Name = "panneauBoutonAPropos",
        .Dock = DockStyle.Bottom,
        .Height = 55
    }

        ' Re-centres the button each time its panel is resized, using integer division. A panel
        ' 634 wide and 55 high with a 150×34 button puts the button at (242, 10).
        AddHandler panneauBouton.Resize, Sub(s, ev)
                                             btnFermer.Location = New Point(
                (panneauBouton.ClientSize.Width - btnFermer.Width) \ 2,
                (panneauBouton.ClientSize.Height - btnFermer.Height) \ 2
            )
                                         End Sub

        panneauBouton.Controls.Add(btnFermer)

        ' Docked controls are laid out in reverse order of addition. The title therefore takes the
        ' top edge first, the version goes below it, the button panel takes the bottom, the status
        ' label sits above that, and the Fill panel added first gets what space remains.
        fenetreApropos.Controls.Add(panneauTexte)
        fenetreApropos.Controls.Add(lblEtatServeur)
        fenetreApropos.Controls.Add(panneauBouton)
        fenetreApropos.Controls.Add(lblVersion)
        fenetreApropos.Controls.Add(lblTitre)

        ' Pressing Enter in the dialog clicks the button, so it runs whatever handler the caller
        ' attached.
        fenetreApropos.AcceptButton = btnFermer

        ' Focus is given on Shown because focus can only be set once the window is visible.
        AddHandler fenetreApropos.Shown, Sub(s, ev)
                                             btnFermer.Focus()
                                         End Sub

        Return fenetreApropos

    End Function

    ''' <summary>
    ''' Searches nested controls because the button sits inside the bottom panel rather than
    ''' directly on the form. Returns Nothing for a null form, for no match, or when the found
    ''' control is not a Button.
    ''' </summary>
    Private Function TrouverBoutonFermerAPropos(fenetre As Form) As Button

        If fenetre Is Nothing Then
            Return Nothing
        End If

        Dim controles() As Control = fenetre.Controls.Find("btnFermerAPropos", True)

        If controles IsNot Nothing AndAlso controles.Length > 0 Then
            Return TryCast(controles(0), Button)
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Same lookup for the status label by its fixed name, returning Nothing when the form is null
    ''' or the label is absent.
    ''' </summary>
    Private Function TrouverLabelEtatAPropos(fenetre As Form) As Label

        If fenetre Is Nothing Then
            Return Nothing
        End If

        Dim controles() As Control = fenetre.Controls.Find("lblEtatServeurAPropos", True)

        If controles IsNot Nothing AndAlso controles.Length > 0 Then
            Return TryCast(controles(0), Label)
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' First-install variant: the button sets the flag that lets the main form's closing handler
    ''' accept closing, then quits the whole application. Closing with the title bar instead just
    ''' returns from ShowDialog. The Using statement disposes the window either way.
    ''' </summary>
    Private Sub AfficherAProposPremiereInstallation()

        Using fenetreApropos As Form = CreerFenetreAProposBase()

            Dim btnFermer As Button = TrouverBoutonFermerAPropos(fenetreApropos)

            If btnFermer IsNot Nothing Then
                btnFermer.Text = "Fermer et continuer"

                AddHandler btnFermer.Click, Sub(s, ev)
                                                ' Autorise la fermeture automatique
                                                ' depuis Form1_FormClosing
                                                autoriserFermetureAvecCroix = True

                                                ' Ferme complètement l'application
                                                Application.Exit()
                                            End Sub
            End If

            fenetreApropos.ShowDialog(Me)

        End Using

    End Sub
    ' ---------------------------------------------------------
    ' Affiche la fenêtre À propos bloquante au démarrage
    ' tant que la vérification serveur est en cours.
    ' ---------------------------------------------------------
    Private Sub AfficherAProposVerificationServeur()

        ' The window, label and button are stored in fields so the server-check code can update
        ' them whenever its reply arrives. They are reset to Nothing after the dialog closes so
        ' later replies find no window.
        Try
            fenetreAProposDemarrage = CreerFenetreAProposBase()

            lblEtatAProposDemarrage = TrouverLabelEtatAPropos(fenetreAProposDemarrage)
            btnFermerAProposDemarrage = TrouverBoutonFermerAPropos(fenetreAProposDemarrage)

            If lblEtatAProposDemarrage IsNot Nothing Then
                lblEtatAProposDemarrage.Visible = True
                lblEtatAProposDemarrage.ForeColor = Color.DarkBlue

                lblEtatAProposDemarrage.Text =
                "Vérification de votre licence auprès du serveur..." & vbCrLf &
                "Veuillez patienter."
            End If

            ' The button starts disabled with a waiting caption, and its click goes through
            ' FermerAProposDemarrage_Click, which checks the shared flags.
            If btnFermerAProposDemarrage IsNot Nothing Then
                btnFermerAProposDemarrage.Text =
                "Vérification en cours..."

                btnFermerAProposDemarrage.Enabled = False

                AddHandler btnFermerAProposDemarrage.Click,
                AddressOf FermerAProposDemarrage_Click
            End If

            ' Si la réponse serveur est déjà arrivée
            ' avant l'affichage de la fenêtre
            If verificationServeurTerminee Then
                ' The reply may arrive before this window exists, and nothing would update it
                ' after that, so the stored result is applied here before showing.
                TerminerVerificationServeur(
                autorisationServeurAccordee,
                messageVerificationServeur
            )
            End If

            ' Blocks until the window is closed, either by FermerAProposDemarrage_Click or by the
            ' user.
            fenetreAProposDemarrage.ShowDialog(Me)

            fenetreAProposDemarrage.Dispose()
            fenetreAProposDemarrage = Nothing
            lblEtatAProposDemarrage = Nothing
            btnFermerAProposDemarrage = Nothing

        Catch ex As Exception
            MessageBox.Show(
            "Impossible d'afficher la fenêtre de vérification." & vbCrLf & vbCrLf &
            ex.Message,
            "SOLTENOR",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error
        )

            ' If the verification window cannot be shown, the application stops instead of
            ' continuing without it.
            Application.Exit()
        End Try

    End Sub

    ' ---------------------------------------------------------
    ' Gère le clic sur "Fermer" dans la fenêtre de démarrage.
    ' Si le serveur n'a pas encore répondu, bloque la fermeture.
    ' ---------------------------------------------------------
    Private Sub FermerAProposDemarrage_Click(
    sender As Object,
    e As EventArgs
)

        ' Verrou 1 : on attend impérativement
        ' la réponse du serveur.
        If Not verificationServeurTerminee Then

            ' The check is still pending, so the user is told to wait and the dialog stays open.
            MessageBox.Show(
            "La vérification de la licence est encore en cours." & vbCrLf &
            "Veuillez patienter quelques instants.",
            "Vérification en cours",
            MessageBoxButtons.OK,
            MessageBoxIcon.Information
        )

            Exit Sub
        End If

        ' Serveur OK
        If autorisationServeurAccordee Then

            ' Licence granted: the main form is re-enabled and the dialog is closed with OK, which
            ' lets ShowDialog return in AfficherAProposVerificationServeur.
            Me.Enabled = True

            If fenetreAProposDemarrage IsNot Nothing Then
                fenetreAProposDemarrage.DialogResult =
                DialogResult.OK

                fenetreAProposDemarrage.Close()
            End If

            Exit Sub
        End If

        ' Serveur KO : application bloquée
        MessageBox.Show(
        messageVerificationServeur,
        "Accès refusé",
        MessageBoxButtons.OK,
        MessageBoxIcon.Error
    )

        ' Licence refused: after the server's message is shown, the dialog closes and the
        ' application exits.
        If fenetreAProposDemarrage IsNot Nothing Then
            fenetreAProposDemarrage.Close()
        End If

        Application.Exit()

    End Sub


    ''' <summary>
    ''' Standard About window from the toolbar button: here the button closes only this window, and
    ''' any failure building it is reported in a message.
    ''' </summary>
    Private Sub BtnAPropos_Click(
    sender As Object,
    e As EventArgs
) Handles BtnAPropos.Click

        Try
            Using fenetreApropos As Form = CreerFenetreAProposBase()

                Dim btnFermer As Button =
                TrouverBoutonFermerAPropos(fenetreApropos)

                If btnFermer IsNot Nothing Then
                    btnFermer.Text = "Fermer"

                    AddHandler btnFermer.Click,
                    Sub(s, ev)
                        fenetreApropos.Close()
                    End Sub
                End If

                fenetreApropos.ShowDialog(Me)

            End Using

        Catch ex As Exception
            MessageBox.Show(
            "Impossible d'ouvrir la fenêtre À propos." & vbCrLf & vbCrLf &
            ex.Message,
            "À propos",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error
        )
        End Try

    End Sub
    ''' <summary>
    ''' Derives a machine fingerprint: the id is trimmed and lower-cased, so "ABC " and "abc" give
    ''' the same result, then placed between fixed text, UTF-8 encoded and hashed with SHA-256.
    ''' Blank input or any exception returns an empty string.
    ''' </summary>
    Private Function CreerEmpreinteDepuisMachineId(
                                              machineId As String
                                              ) As String

        Try
            If String.IsNullOrWhiteSpace(machineId) Then Return ""

            Dim brut As String =
            "SOLTENOR|" &
            machineId.Trim().ToLowerInvariant() &
            "|LICENCE-MACHINE"

            Dim octets() As Byte =
            Encoding.UTF8.GetBytes(brut)

            Using sha As SHA256 = SHA256.Create()

                Dim hash() As Byte =
                sha.ComputeHash(octets)

                Dim sb As New StringBuilder()

                For Each octet As Byte In hash
                    ' "x2" gives two lower-case hex digits per byte with a leading zero (10
                    ' becomes "0a"), so the 32-byte hash always yields 64 characters.
                    sb.Append(octet.ToString("x2"))
                Next

                Return sb.ToString()

            End Using

        Catch
            Return ""
        End Try

    End Function

#End Region
#End Region

End Class
