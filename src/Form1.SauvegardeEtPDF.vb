' Saves the form's customer fields, combo selections and in-memory price and labour parameters to
' an XML file, reloads such a file, and renders a quote study as an A4 PDF with iTextSharp. The
' PDF handler first calls CalculerTousLesTotaux, then rebuilds every line amount itself from the
' quantity combos, the price getters and the p* fields. It zeroes the electrical and installer
' amounts when their checkboxes are cleared, and taxes each of the three sections at the rate
' chosen in its own VAT combo. Small helpers build title bars, header cells, item rows, subtotal
' blocks and generic cells, so the tables share padding and colours. LireNombrePDF turns label
' text carrying units into decimals for distances and cable lengths.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports System.Web.Script.Serialization

Imports System.Globalization

Partial Public Class Form1
    Inherits Form

    ' --- SAUVEGARDE ---
    Private Sub boutonSauvegarder_Click(sender As Object, e As EventArgs) Handles boutonSauvegarder.Click
        ' Any exception raised while collecting the fields or writing the file ends this handler
        ' with an error message.
        Try

            ' The snapshot mixes three sources. Text boxes and labels are stored as raw strings,
            ' not parsed. Each combo stores its SelectedIndex, which is -1 when nothing is chosen.
            ' The p* price fields held on the form are stored too, so a reload restores both the
            ' choices and the price list in force at save time.
            Dim config As New AppConfig()
            config.Nom = TextBoxNom.Text : config.Prenom = TextBoxPrenom.Text : config.Adresse = TextBoxAdresse.Text : config.CP = TextBoxCodePostal.Text : config.Ville = TextBoxVille.Text : config.TelFixe = TextBoxTelephoneFixe.Text : config.TelMob = TextBoxTelephoneMobile.Text : config.Mail = TextBoxMail.Text : config.SurfaceToiture = TextBoxSurfaceToiture.Text : config.CompteurType = LabelDisjoncteurMonoTriphase.Text : config.Amperage = LabelAmperageDisjoncteur.Text : config.DistanceEdf = LabelDistanceEdfPhotovoltaique.Text
            ' Indices are stored rather than displayed texts, so restoring them depends on the
            ' combos being filled with the same items in the same order when the file is loaded.
            config.IdxOnd = comboboxOnduleur.SelectedIndex : config.IdxQteOnd = comboboxQteOnduleur.SelectedIndex : config.IdxPan = comboboxPanneauSolaire.SelectedIndex : config.IdxQtePan = comboboxQtePanneauxSolaire.SelectedIndex : config.IdxBat = comboboxBatterie.SelectedIndex : config.IdxQteBat = comboboxQteBatterie.SelectedIndex
            config.IdxCofPv = comboboxCoffretPv.SelectedIndex : config.IdxQteCofPv = comboboxQteCoffretPv.SelectedIndex : config.IdxCofBat = comboboxCoffretBatterie.SelectedIndex : config.IdxQteCofBat = comboboxQteCoffretBatterie.SelectedIndex : config.IdxCofAc = comboboxCoffretAc.SelectedIndex : config.IdxQteCofAc = comboboxQteCoffretAc.SelectedIndex : config.IdxTva = comboboxTauxTva.SelectedIndex
            config.IdxTvaDistributeur = ComboBoxTvaDistributeur.SelectedIndex
            config.IdxTvaElectricien = ComboBoxTvaElectricien.SelectedIndex
            config.IdxTvaPoseur = ComboBoxTvaPoseur.SelectedIndex
            config.IdxKit = ComboBoxKitSolaire.SelectedIndex

            ' Unit prices, after-sales prices, cable prices, labour rates and complements are
            ' copied from form fields rather than controls. A new price field must be added both
            ' to AppConfig and to this list, or it will not be saved.
            config.PrixOnduleur3K5 = pOnd3K5 : config.PrixOnduleur15 = pOnd15 : config.PrixOnduleur10 = pOnd10 : config.PrixPanneauSolaire600W = pPan600 : config.PrixPanneauSolaire700W = pPan700 : config.PrixBatterie5K = pBat5K : config.PrixBatterie10K = pBat10K : config.PrixBatterie15K = pBat15K : config.PrixCoffretPv1E1S = pCofPv1E1S : config.PrixCoffretPv2E2S = pCofPv2E2S : config.PrixCoffretBatterie2E1S = pCofBat2E1S : config.PrixCoffretBatterie4E3S = pCofBat4E3S : config.PrixCoffretAc = pCofAc
            config.PrixOnduleur3K5SAV = pOnd3K5SAV : config.PrixOnduleur10SAV = pOnd10SAV : config.PrixOnduleur15SAV = pOnd15SAV : config.PrixPanneauSolaire600WSAV = pPan600SAV : config.PrixPanneauSolaire700WSAV = pPan700SAV : config.PrixBatterie5KSAV = pBat5KSAV : config.PrixBatterie10KSAV = pBat10KSAV : config.PrixBatterie15KSAV = pBat15KSAV : config.PrixCoffretPv1E1SSAV = pCofPv1E1SSAV : config.PrixCoffretPv2E2SSAV = pCofPv2E2SSAV : config.PrixCoffretBatterie2E1SSAV = pCofBat2E1SSAV : config.PrixCoffretBatterie4E3SSAV = pCofBat4E3SSAV : config.PrixCoffretAcSAV = pCofAcSAV
            config.Prix3G16 = pPrix3G16 : config.Prix3G25 = pPrix3G25 : config.Longeur3G25 = pLongeur3G25
            config.MoOnduleur = pMoOnd : config.MoBatterie = pMoBat : config.MoCoffretBatterie = pMoCofBat : config.MoCoffretPv = pMoCofPv : config.MoCoffretAc = pMoCofAc : config.MoPoseur = pMoPoseur : config.PourcentageGestionKit = pPourcentageGestionKit
            config.ComplementSav = pCompSav : config.Complement3K5 = pComp3K5 : config.Complement6K = pComp6K : config.Complement9K = pComp9K : config.Complement12K = pComp12K : config.Complement15K = pComp15K : config.Complement20K = pComp20K : config.Complement28K = pComp28K : config.ComplementCarport = pCompCarport : config.SurfacePanneau600W = pSurfacePanneau600W : config.SurfacePanneau700W = pSurfacePanneau700W
            ' OverwritePrompt asks before replacing an existing file, and AddExtension with
            ' DefaultExt appends .xml when the user types a bare name.
            Dim dialog As New SaveFileDialog() With {.Filter = "Fichier de configuration XML (*.xml)|*.xml", .FileName = "CONFIG.XML", .DefaultExt = "xml", .AddExtension = True, .OverwritePrompt = True}
            If dialog.ShowDialog() = DialogResult.OK Then
                ' The Using block closes the writer even when serialization throws, so the catch
                ' only has to report the error. A cancelled dialog writes nothing.
                Using writer As New StreamWriter(dialog.FileName)
                    ' XmlSerializer writes the public members of AppConfig, so the XML layout
                    ' follows that class, and older files load only as far as its member names
                    ' still match.
                    Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(AppConfig))
                    serializer.Serialize(writer, config)
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("Erreur de sauvegarde : " & ex.Message, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' --- CHARGEMENT ---
    Private Sub boutonCharger_Click(sender As Object, e As EventArgs) Handles boutonCharger.Click
        ' ChargerConfigDirect runs only when the user confirms a file, but CalculerTousLesTotaux
        ' runs in every case, so a cancelled dialog still refreshes the totals.
        Dim dialog As New OpenFileDialog()
        dialog.Filter = "XML|*.xml"
        If dialog.ShowDialog() = DialogResult.OK Then ChargerConfigDirect(dialog.FileName)
        CalculerTousLesTotaux()
    End Sub

    ' --- CRÉATION PDF ---
    Private Sub boutonCreerPDF_Click(sender As Object, e As EventArgs) Handles boutonCreerPDF.Click
        ' The document is declared outside the Try so the Finally block can close one left open
        ' when an exception interrupts the build.
        Dim document As Document = Nothing

        Try
            ' Totals are recomputed before anything is read, so whatever that method updates
            ' reflects the current selections when the values below are taken from the form.
            CalculerTousLesTotaux()

            Using sfd As New SaveFileDialog()
                sfd.Filter = "PDF|*.pdf"
                sfd.FileName = "ETUDE_DE_DEVIS_" & TextBoxNom.Text & "_" & TextBoxPrenom.Text & ".pdf"

                ' Exit Try jumps to Finally while document is still Nothing, so a cancelled dialog
                ' closes nothing and shows no message.
                If sfd.ShowDialog() <> DialogResult.OK Then Exit Try

                ' Margins are given in points: 36 left and right, 30 top and bottom.
                document = New Document(PageSize.A4, 36, 36, 30, 30)

                ' GetInstance must bind the writer to the document before Open is called.
                ' FileMode.Create truncates a file that already exists under the chosen name.
                PdfWriter.GetInstance(document, New FileStream(sfd.FileName, FileMode.Create))
                document.Open()

                Dim couleurTitre As New BaseColor(0, 102, 204)
                Dim couleurFondEntete As New BaseColor(235, 235, 235)

                Dim policeNormale As Font = FontFactory.GetFont("Helvetica", 9, BaseColor.BLACK)
                Dim policeInfos As Font = FontFactory.GetFont("Helvetica", 8, BaseColor.BLACK)
                Dim policeLabel As Font = FontFactory.GetFont("Helvetica-Bold", 9, BaseColor.BLACK)
                Dim policeTitreSection As Font = FontFactory.GetFont("Helvetica-Bold", 11, BaseColor.WHITE)
                Dim policeTotalTTC As Font = FontFactory.GetFont("Helvetica-Bold", 12, BaseColor.RED)
                Dim policeTitreTableau As Font = FontFactory.GetFont("Helvetica-Bold", 11, BaseColor.WHITE)

                ' The header is a borderless two-column table of equal widths, with the company
                ' block on the left and the client block on the right.
                Dim tableEntete As New PdfPTable(2)
                tableEntete.WidthPercentage = 100
                tableEntete.SetWidths(New Single() {50, 50})
                tableEntete.SpacingAfter = 8

                Dim celluleGauche As New PdfPCell()
                celluleGauche.Border = 0
                celluleGauche.Padding = 2

                ' The logo is re-encoded to PNG in memory because Image.GetInstance is given a
                ' byte array here. ScaleToFit keeps the aspect ratio inside a 95 by 70 point box.
                If PictureBoxLogo.Image IsNot Nothing Then
                    Dim fluxLogo As New MemoryStream()
                    PictureBoxLogo.Image.Save(fluxLogo, System.Drawing.Imaging.ImageFormat.Png)
                    Dim logoPdf As Image = Image.GetInstance(fluxLogo.ToArray())
                    logoPdf.ScaleToFit(95, 70)
                    celluleGauche.AddElement(logoPdf)
                End If

                celluleGauche.AddElement(New Paragraph("ATELIER ÉNERGIE DU SUD", policeLabel))
                celluleGauche.AddElement(New Paragraph("12 Rue des Lilas - 00000 VILLENOUVELLE", policeInfos))
                celluleGauche.AddElement(New Paragraph("Tél Fixe : 01 00 00 00 00 | Mobile : 06 00 00 00 00", policeInfos))
                celluleGauche.AddElement(New Paragraph("Email : contact@entreprise.example", policeInfos))
                celluleGauche.AddElement(New Paragraph("Site : https://www.entreprise.example", policeInfos))

                tableEntete.AddCell(celluleGauche)

                ' Cells filled with AddElement ignore the cell's own HorizontalAlignment, so each
                ' paragraph below sets Alignment to right itself.
                Dim celluleDroite As New PdfPCell()
                celluleDroite.Border = 0
                celluleDroite.Padding = 2
                celluleDroite.HorizontalAlignment = Element.ALIGN_RIGHT

                Dim phraseClient As New Paragraph("ETUDE POUR DEVIS :", policeLabel)
                phraseClient.Alignment = Element.ALIGN_RIGHT
                celluleDroite.AddElement(phraseClient)

                Dim nomClient As New Paragraph(TextBoxNom.Text & " " & TextBoxPrenom.Text, policeNormale)
                nomClient.Alignment = Element.ALIGN_RIGHT
                celluleDroite.AddElement(nomClient)

                Dim adresseClient As New Paragraph(TextBoxAdresse.Text, policeNormale)
                adresseClient.Alignment = Element.ALIGN_RIGHT
                celluleDroite.AddElement(adresseClient)

                Dim cpVilleClient As New Paragraph(TextBoxCodePostal.Text & " " & TextBoxVille.Text, policeNormale)
                cpVilleClient.Alignment = Element.ALIGN_RIGHT
                celluleDroite.AddElement(cpVilleClient)

                ' Phone lines are left out when blank, while the email line is always printed,
                ' even when the field is empty.
                If Not String.IsNullOrWhiteSpace(TextBoxTelephoneFixe.Text) Then
                    Dim telFixeClient As New Paragraph("Tél. fixe : " & TextBoxTelephoneFixe.Text, policeInfos)
                    telFixeClient.Alignment = Element.ALIGN_RIGHT
                    celluleDroite.AddElement(telFixeClient)
                End If

                If Not String.IsNullOrWhiteSpace(TextBoxTelephoneMobile.Text) Then
                    Dim telMobileClient As New Paragraph("Tél. mobile : " & TextBoxTelephoneMobile.Text, policeInfos)
                    telMobileClient.Alignment = Element.ALIGN_RIGHT
                    celluleDroite.AddElement(telMobileClient)
                End If

                Dim mailClient As New Paragraph("Email : " & TextBoxMail.Text, policeInfos)
                mailClient.Alignment = Element.ALIGN_RIGHT
                celluleDroite.AddElement(mailClient)

                ' The timestamp is taken when the PDF is generated, formatted as day/month/year
                ' with a 24-hour clock.
                Dim dateDevis As New Paragraph("Date et Heure de création : " & Now.ToString("dd/MM/yyyy HH:mm"), policeInfos)
                dateDevis.Alignment = Element.ALIGN_RIGHT
                celluleDroite.AddElement(dateDevis)

                tableEntete.AddCell(celluleDroite)
                document.Add(tableEntete)

                AjouterTitrePDF(document, "INFOS TECHNIQUES :", policeTitreSection, couleurTitre)

                Dim tableInfos As New PdfPTable(2)
                tableInfos.WidthPercentage = 100
                tableInfos.SetWidths(New Single() {30, 70})
                tableInfos.SpacingAfter = 8

                AjouterCellulePDF(tableInfos, "TYPE COMPTEUR :", policeLabel, couleurFondEntete)
                AjouterCellulePDF(tableInfos, LabelDisjoncteurMonoTriphase.Text, policeNormale, BaseColor.WHITE)

                AjouterCellulePDF(tableInfos, "AMPÉRAGE :", policeLabel, couleurFondEntete)
                AjouterCellulePDF(tableInfos, LabelAmperageDisjoncteur.Text, policeNormale, BaseColor.WHITE)

                AjouterCellulePDF(tableInfos, "SURFACE TOITURE :", policeLabel, couleurFondEntete)
                AjouterCellulePDF(tableInfos, TextBoxSurfaceToiture.Text & " m²", policeNormale, BaseColor.WHITE)

                AjouterCellulePDF(tableInfos, "DISTANCE EDF :", policeLabel, couleurFondEntete)
                ' The distance label may carry unit text. LireNombrePDF strips that text, and the
                ' "0.##" format drops trailing zeros, so "12,50 m" becomes 12.5 and is printed
                ' with at most two decimals.
                AjouterCellulePDF(tableInfos, LireNombrePDF(LabelDistanceEdfPhotovoltaique.Text).ToString("0.##") & " m", policeNormale, BaseColor.WHITE)

                ' The combo's "Sélectionnez" placeholder is treated like an empty choice.
                Dim kitTexte As String = ComboBoxKitSolaire.Text.Trim()
                If String.IsNullOrWhiteSpace(kitTexte) OrElse kitTexte = "Sélectionnez" Then
                    kitTexte = "Non sélectionné"
                End If

                Dim puissanceKitTexte As String = labelboxPuissanceOnduleur.Text.Trim()
                If String.IsNullOrWhiteSpace(puissanceKitTexte) Then
                    puissanceKitTexte = "Non renseignée"
                End If

                AjouterCellulePDF(tableInfos, "KIT SOLAIRE :", policeLabel, couleurFondEntete)
                AjouterCellulePDF(tableInfos, kitTexte & " — Puissance onduleur : " & puissanceKitTexte, policeNormale, BaseColor.WHITE)

                document.Add(tableInfos)

                ' Quantities are derived from the displayed text of each quantity combo, not from
                ' its index. These integers drive both the printed Qté column and every amount
                ' below.
                Dim qOnd As Integer = RecupererQte(comboboxQteOnduleur.Text)
                Dim qPan As Integer = RecupererQte(comboboxQtePanneauxSolaire.Text)
                Dim qBat As Integer = RecupererQte(comboboxQteBatterie.Text)
                Dim qCofPv As Integer = RecupererQte(comboboxQteCoffretPv.Text)
                Dim qCofBat As Integer = RecupererQte(comboboxQteCoffretBatterie.Text)
                Dim qCofAc As Integer = RecupererQte(comboboxQteCoffretAc.Text)

                ' Each material amount is quantity times the unit price of the selected item, for
                ' example 2 inverters at 1 500 give 3 000.
                Dim totalOnd As Decimal = qOnd * ObtenirPrixOnd()
                Dim totalPan As Decimal = qPan * ObtenirPrixPan()
                Dim totalBat As Decimal = qBat * ObtenirPrixBat()
                Dim totalCofPv As Decimal = qCofPv * ObtenirPrixCofPv()
                Dim totalCofBat As Decimal = qCofBat * ObtenirPrixCofBat()
                Dim totalCofAc As Decimal = qCofAc * ObtenirPrixCofAc()

                ' The management line uses pPourcentageGestionKit directly as its HT amount.
                Dim totalFraisGestion As Decimal = pPourcentageGestionKit
                ' The material total includes the kit complement and the management amount
                ' alongside the six item lines.
                Dim totalMateriel As Decimal = totalOnd + totalPan + totalBat + totalCofPv + totalCofBat + totalCofAc + prixFixeKit + totalFraisGestion

                Dim distanceEdfNum As Decimal = LireNombrePDF(LabelDistanceEdfPhotovoltaique.Text)
                Dim longeur3G25Num As Decimal = LireNombrePDF(TextBoxLongeur3g25.Text)

                ' The 3G16 cost is unit price × EDF distance × 4, for example 5 per metre over 10
                ' m gives 5 × 10 × 4 = 200. The row printed below shows only the distance, not the
                ' multiplied length.
                Dim totalCablage16 As Decimal = (pPrix3G16 * distanceEdfNum) * 4
                ' The 3G25 cost uses the length typed in TextBoxLongeur3g25, read through
                ' LireNombrePDF, so unparseable text counts as 0 m.
                Dim totalCablage25 As Decimal = pPrix3G25 * longeur3G25Num

                ' Electrician labour sums quantity × per-unit rate for inverters, batteries and
                ' the three box types. Panels are not counted here; their labour goes to the
                ' installer below.
                Dim totalMoEl As Decimal = (qOnd * pMoOnd) + (qBat * pMoBat) + (qCofBat * pMoCofBat) + (qCofPv * pMoCofPv) + (qCofAc * pMoCofAc)
                Dim totalPrestElec As Decimal = totalCablage16 + totalCablage25 + totalMoEl

                ' Installer cost is panels × per-panel rate, for example 10 × 50 = 500.
                Dim totalPrestPoseur As Decimal = qPan * pMoPoseur

                ' The amounts are zeroed after being computed, so an unchecked service adds
                ' nothing to the recap HT, its VAT or the TTC, even though its section is not
                ' printed.
                If Not CheckBoxPrestationInstallationElectrique.Checked Then
                    totalCablage16 = 0 : totalCablage25 = 0 : totalMoEl = 0 : totalPrestElec = 0
                End If
                If Not CheckBoxPrestationPoseurPanneauxSolaire.Checked Then totalPrestPoseur = 0

                ' Récupération des taux de TVA dynamiques
                Dim tauxTVADistributeur As Decimal = ObtenirTauxTVA(ComboBoxTvaDistributeur)
                ' The rates are used as fractions: a rate of 0.2 prints as 20.0% and adds 20% of
                ' the HT amount.
                Dim tauxTVAElectricien As Decimal = ObtenirTauxTVA(ComboBoxTvaElectricien)
                Dim tauxTVAPoseur As Decimal = ObtenirTauxTVA(ComboBoxTvaPoseur)

                AjouterTitrePDF(document, "1. Matériel PHOTOVOLTAÏQUE", policeTitreSection, couleurTitre)

                ' The relative widths 65/15/20 give the designation most of the page, and this
                ' layout is repeated for the other two sections.
                Dim tablePDFMatériel As New PdfPTable(3)
                tablePDFMatériel.WidthPercentage = 100
                tablePDFMatériel.SetWidths(New Single() {65, 15, 20})

                AjouterEnteteTableauPDF(tablePDFMatériel, "Désignation", policeLabel, couleurFondEntete)
                AjouterEnteteTableauPDF(tablePDFMatériel, "Qté", policeLabel, couleurFondEntete)
                AjouterEnteteTableauPDF(tablePDFMatériel, "Montant HT", policeLabel, couleurFondEntete)

                ' AjouterLignePDF skips a row whose designation is blank or the placeholder, or
                ' whose quantity is "0", so unselected equipment does not appear in the table.
                AjouterLignePDF(tablePDFMatériel, comboboxOnduleur.Text, qOnd.ToString(), totalOnd, policeNormale)
                AjouterLignePDF(tablePDFMatériel, comboboxPanneauSolaire.Text, qPan.ToString(), totalPan, policeNormale)
                AjouterLignePDF(tablePDFMatériel, comboboxBatterie.Text, qBat.ToString(), totalBat, policeNormale)
                AjouterLignePDF(tablePDFMatériel, comboboxCoffretPv.Text, qCofPv.ToString(), totalCofPv, policeNormale)
                AjouterLignePDF(tablePDFMatériel, comboboxCoffretBatterie.Text, qCofBat.ToString(), totalCofBat, policeNormale)
                AjouterLignePDF(tablePDFMatériel, comboboxCoffretAc.Text, qCofAc.ToString(), totalCofAc, policeNormale)

                ' The complement and management rows appear only when positive, each with a
                ' nominal quantity of "1".
                If prixFixeKit > 0 Then
                    AjouterLignePDF(tablePDFMatériel, "Complément " & ComboBoxKitSolaire.Text, "1", prixFixeKit, policeNormale)
                End If
                If totalFraisGestion > 0 Then
                    AjouterLignePDF(tablePDFMatériel, "Gestion logistique et administrative", "1", totalFraisGestion, policeNormale)
                End If
                document.Add(tablePDFMatériel)
                ' Sous-total matériel avec TVA du distributeur
                AjouterSousTotalPDF(document, totalMateriel, tauxTVADistributeur, policeNormale, policeLabel)

                ' This section is printed only when the service is checked, which matches the
                ' zeroing above.
                If CheckBoxPrestationInstallationElectrique.Checked Then
                    AjouterTitrePDF(document, "2. Prestation Électrique", policeTitreSection, couleurTitre)
                    Dim tablePDFElec As New PdfPTable(3)
                    tablePDFElec.WidthPercentage = 100
                    tablePDFElec.SetWidths(New Single() {65, 15, 20})
                    AjouterEnteteTableauPDF(tablePDFElec, "Désignation", policeLabel, couleurFondEntete)
                    AjouterEnteteTableauPDF(tablePDFElec, "Longueur / Qté", policeLabel, couleurFondEntete)
                    AjouterEnteteTableauPDF(tablePDFElec, "Montant HT", policeLabel, couleurFondEntete)

                    ' Each cable or labour row is added only when its amount is positive. When all
                    ' three are zero, the table holds only its header row.
                    If totalCablage16 > 0 Then AjouterLignePDF(tablePDFElec, "Câblage 3G16 ( longueurs 1 en IN et 1 en OUT par Onduleur)", distanceEdfNum.ToString("0.##") & " m", totalCablage16, policeNormale)
                    If totalCablage25 > 0 Then AjouterLignePDF(tablePDFElec, "Câblage 2×25 mm²", longeur3G25Num.ToString("0.##") & " m", totalCablage25, policeNormale)
                    If totalMoEl > 0 Then AjouterLignePDF(tablePDFElec, "Main d'œuvre Électricien", "1", totalMoEl, policeNormale)
                    document.Add(tablePDFElec)
                    AjouterSousTotalPDF(document, totalPrestElec, tauxTVAElectricien, policeNormale, policeLabel)
                End If

                ' The single installer row still goes through AjouterLignePDF, so it is dropped
                ' when the panel quantity is "0", leaving only the header and the subtotal.
                If CheckBoxPrestationPoseurPanneauxSolaire.Checked Then
                    AjouterTitrePDF(document, "3. Prestation Poseur Panneaux Photovoltaïque", policeTitreSection, couleurTitre)
                    Dim tablePDFPoseur As New PdfPTable(3)
                    tablePDFPoseur.WidthPercentage = 100
                    tablePDFPoseur.SetWidths(New Single() {65, 15, 20})
                    AjouterEnteteTableauPDF(tablePDFPoseur, "Désignation", policeLabel, couleurFondEntete)
                    AjouterEnteteTableauPDF(tablePDFPoseur, "Qté", policeLabel, couleurFondEntete)
                    AjouterEnteteTableauPDF(tablePDFPoseur, "Montant HT", policeLabel, couleurFondEntete)
                    AjouterLignePDF(tablePDFPoseur, "Main d'œuvre Pose Panneaux", qPan.ToString(), totalPrestPoseur, policeNormale)
                    document.Add(tablePDFPoseur)
                    AjouterSousTotalPDF(document, totalPrestPoseur, tauxTVAPoseur, policeNormale, policeLabel)
                End If

                ' Calcul du récapitulatif avec les TVA spécifiques pour chaque ligne
                Dim totalHT_Chantier As Decimal = totalMateriel + totalPrestElec + totalPrestPoseur

                ' Calcul de la TVA par prestation (TVA séparée pour chaque ligne)
                Dim totalTVA_Materiel As Decimal = totalMateriel * tauxTVADistributeur
                ' Each section is taxed at its own rate and the VAT amounts are summed. For
                ' example, material 10 000 at 0.2 gives 2 000, electrical 1 000 at 0.1 gives 100
                ' and installer 500 at 0.1 gives 50. Total VAT is then 2 150 and TTC is 11 500 + 2
                ' 150 = 13 650.
                Dim totalTVA_PrestElec As Decimal = totalPrestElec * tauxTVAElectricien
                Dim totalTVA_PrestPoseur As Decimal = totalPrestPoseur * tauxTVAPoseur

                Dim totalTVA_Globale As Decimal = totalTVA_Materiel + totalTVA_PrestElec + totalTVA_PrestPoseur
                Dim totalTTC_Chantier As Decimal = totalHT_Chantier + totalTVA_Globale

                AjouterTitrePDF(document, "RÉCAPITULATIF GÉNÉRAL", policeTitreSection, couleurTitre)
                Dim tableRecap As New PdfPTable(2)
                tableRecap.WidthPercentage = 100
                tableRecap.SetWidths(New Single() {70, 30})

                AjouterCellulePDF(tableRecap, "Total HT des prestations :", policeLabel, BaseColor.WHITE)
                ' "C2" formats with the current culture's currency symbol and two decimals. The
                ' same format is used in the row and subtotal helpers.
                AjouterCellulePDF(tableRecap, totalHT_Chantier.ToString("C2"), policeLabel, BaseColor.WHITE, Element.ALIGN_RIGHT)

                ' Ligne TVA Matériel
                AjouterCellulePDF(tableRecap, "TVA matériel (" & (tauxTVADistributeur * 100).ToString("0.0") & "%) :", policeNormale, BaseColor.WHITE)
                ' The recap always lists all three VAT lines, and an unchecked service shows a
                ' zero amount with its rate.
                AjouterCellulePDF(tableRecap, totalTVA_Materiel.ToString("C2"), policeNormale, BaseColor.WHITE, Element.ALIGN_RIGHT)

                ' Ligne TVA Prestation Électrique
                AjouterCellulePDF(tableRecap, "TVA prestation électrique (" & (tauxTVAElectricien * 100).ToString("0.0") & "%) :", policeNormale, BaseColor.WHITE)
                AjouterCellulePDF(tableRecap, totalTVA_PrestElec.ToString("C2"), policeNormale, BaseColor.WHITE, Element.ALIGN_RIGHT)

                ' Ligne TVA Prestation Poseur
                AjouterCellulePDF(tableRecap, "TVA prestation poseur (" & (tauxTVAPoseur * 100).ToString("0.0") & "%) :", policeNormale, BaseColor.WHITE)
                AjouterCellulePDF(tableRecap, totalTVA_PrestPoseur.ToString("C2"), policeNormale, BaseColor.WHITE, Element.ALIGN_RIGHT)

                ' Total TVA global
                AjouterCellulePDF(tableRecap, "TOTAL TVA :", policeLabel, BaseColor.WHITE)
                AjouterCellulePDF(tableRecap, totalTVA_Globale.ToString("C2"), policeLabel, BaseColor.WHITE, Element.ALIGN_RIGHT)

                ' The final row reuses the section title colour with white bold text so the amount
                ' due stands out.
                AjouterCellulePDF(tableRecap, "TOTAL TTC À RÉGLER :", policeTitreTableau, couleurTitre)
                AjouterCellulePDF(tableRecap, totalTTC_Chantier.ToString("C2"), policeTitreTableau, couleurTitre, Element.ALIGN_RIGHT)
                document.Add(tableRecap)

                ' Close finishes writing the PDF to the file. Setting document to Nothing stops
                ' Finally from closing it a second time.
                document.Close()
                document = Nothing

                MessageBox.Show("PDF créé avec succès !", "Devis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        Catch ex As Exception
            ' Any failure after the save dialog, including image, font or file errors, ends here
            ' with a message, and Finally then closes a document that is still open.
            MessageBox.Show("Erreur PDF : " & ex.Message, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' IsOpen covers an exception thrown between Open and Close, and also a document
            ' created but never opened.
            If document IsNot Nothing AndAlso document.IsOpen() Then
                document.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A title bar is a full-width, borderless, one-column table holding a single coloured cell,
    ''' with 7 points of space before and 3 after to separate sections.
    ''' </summary>
    Private Sub AjouterTitrePDF(doc As Document, titre As String, police As Font, couleurFond As BaseColor)
        Dim table As New PdfPTable(1)
        table.WidthPercentage = 100
        table.SpacingBefore = 7
        table.SpacingAfter = 3

        Dim cell As New PdfPCell(New Phrase(titre, police))
        cell.BackgroundColor = couleurFond
        cell.Padding = 5
        cell.Border = 0

        table.AddCell(cell)
        doc.Add(table)
    End Sub

    ''' <summary>
    ''' A header cell is centred with padding 4. Since PdfPTable fills cells left to right, row by
    ''' row, callers add one header per column in column order.
    ''' </summary>
    Private Sub AjouterEnteteTableauPDF(table As PdfPTable, texte As String, police As Font, couleurFond As BaseColor)
        Dim cell As New PdfPCell(New Phrase(texte, police))
        cell.BackgroundColor = couleurFond
        cell.Padding = 4
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        table.AddCell(cell)
    End Sub

    ''' <summary>
    ''' A row is three cells added in the order of the three columns: designation, quantity centred
    ''' and HT amount right-aligned.
    ''' </summary>
    Private Sub AjouterLignePDF(table As PdfPTable, designation As String, quantite As String, montantHT As Decimal, police As Font)
        ' The quantity is compared as text, so only the exact string "0" hides a row, while any
        ' other text, including an empty string, is printed.
        If String.IsNullOrWhiteSpace(designation) OrElse designation = "Sélectionnez" OrElse quantite = "0" Then Return

        Dim cDes As New PdfPCell(New Phrase(designation, police))
        cDes.Padding = 4

        Dim cQte As New PdfPCell(New Phrase(quantite, police))
        cQte.Padding = 4
        cQte.HorizontalAlignment = Element.ALIGN_CENTER

        Dim cPrix As New PdfPCell(New Phrase(montantHT.ToString("C2"), police))
        cPrix.Padding = 4
        cPrix.HorizontalAlignment = Element.ALIGN_RIGHT

        table.AddCell(cDes)
        table.AddCell(cQte)
        table.AddCell(cPrix)
    End Sub

    ''' <summary>
    ''' A subtotal computes VAT = HT × rate and TTC = HT + VAT, for example 3 000 at 0.2 gives 600
    ''' and 3 600. The result is drawn as a right-aligned table at 45% of the page width.
    ''' </summary>
    Private Sub AjouterSousTotalPDF(doc As Document, montantHT As Decimal, tauxTVA As Decimal, policeNormale As Font, policeGras As Font)
        Dim montantTVA As Decimal = montantHT * tauxTVA
        Dim montantTTC As Decimal = montantHT + montantTVA
        Dim tableTotal As New PdfPTable(2)
        tableTotal.WidthPercentage = 45
        tableTotal.HorizontalAlignment = Element.ALIGN_RIGHT
        tableTotal.SpacingAfter = 5
        tableTotal.SetWidths(New Single() {60, 40})
        AjouterCellulePDF(tableTotal, "Sous-Total HT :", policeNormale, BaseColor.WHITE)
        AjouterCellulePDF(tableTotal, montantHT.ToString("C2"), policeNormale, BaseColor.WHITE, Element.ALIGN_RIGHT)
        AjouterCellulePDF(tableTotal, "Montant TVA (" & (tauxTVA * 100).ToString("0.0") & "%) :", policeNormale, BaseColor.WHITE)
        AjouterCellulePDF(tableTotal, montantTVA.ToString("C2"), policeNormale, BaseColor.WHITE, Element.ALIGN_RIGHT)
        AjouterCellulePDF(tableTotal, "TOTAL TTC :", policeGras, BaseColor.WHITE)
        AjouterCellulePDF(tableTotal, montantTTC.ToString("C2"), policeGras, BaseColor.WHITE, Element.ALIGN_RIGHT)
        doc.Add(tableTotal)
    End Sub

    ''' <summary>
    ''' A generic bordered cell with padding 4 and a chosen background. Alignment defaults to left,
    ''' and the recap passes right alignment for amounts.
    ''' </summary>
    Private Sub AjouterCellulePDF(table As PdfPTable, texte As String, police As Font, couleurFond As BaseColor, Optional alignement As Integer = Element.ALIGN_LEFT)
        Dim cell As New PdfPCell(New Phrase(texte, police))
        cell.BackgroundColor = couleurFond
        cell.Padding = 4
        cell.HorizontalAlignment = alignement
        table.AddCell(cell)
    End Sub

    ''' <summary>
    ''' Blank text returns 0. Otherwise everything except digits, comma, dot and minus is stripped,
    ''' and French parsing is tried first, with the comma as decimal separator. When that fails the
    ''' invariant culture is tried, with the dot as decimal separator, and 0 is returned when both
    ''' fail. For example, "12,5 m" becomes "12,5" and parses as 12.5.
    ''' </summary>
    Private Function LireNombrePDF(texte As String) As Decimal
        If String.IsNullOrWhiteSpace(texte) Then Return 0D
        ' Letters, spaces and unit symbols are removed here, so text such as "m" or "m²" does not
        ' block parsing, but any digits inside the unit text are kept.
        Dim propre As String = System.Text.RegularExpressions.Regex.Replace(texte, "[^\d,\.\-]", "")
        Dim v As Decimal = 0D
        If Decimal.TryParse(propre, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.GetCultureInfo("fr-FR"), v) Then Return v
        If Decimal.TryParse(propre, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, v) Then Return v
        Return 0D
    End Function

    ''' <summary>
    ''' Draws a single-cell, full-width, borderless bar in a fixed blue with padding 5, like
    ''' AjouterTitrePDF but without spacing before or after.
    ''' </summary>
    Private Sub AjouterRubrique(doc As Document, t As String, f As Font)
        Dim c As New PdfPCell(New Phrase(t, f)) With {.BackgroundColor = New BaseColor(0, 102, 204), .Padding = 5, .Border = 0}
        Dim tb As New PdfPTable(1) With {.WidthPercentage = 100}
        tb.AddCell(c)
        doc.Add(tb)
    End Sub

    ''' <summary>
    ''' Each call adds its own four-column table with relative widths 0.5/0.1/0.2/0.2 and default
    ''' cell borders, so consecutive rows are separate tables stacked one under another.
    ''' </summary>
    Private Sub AjouterLigne(doc As Document, des As String, qte As String, pui As String, ht As Decimal, f As Font)
        Dim t As New PdfPTable(4) With {.WidthPercentage = 100}
        t.SetWidths(New Single() {0.5F, 0.1F, 0.2F, 0.2F})
        t.AddCell(New Phrase(des, f))
        t.AddCell(New Phrase(qte, f))
        t.AddCell(New Phrase(pui, f))
        t.AddCell(New Phrase(ht.ToString("C2"), f))
        doc.Add(t)
    End Sub

End Class
