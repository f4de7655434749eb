Partial Public Class Form1

#Region "Chargement et calcul du devis"

    ''' <summary>
    ''' Dernier taux de TVA posé par AppliquerTVAAutomatique. Vide tant qu'aucun taux n'a été
    ''' appliqué, ce qui force le premier passage.
    ''' </summary>
    Private dernierTauxTVAAutomatique As String = ""

    ' ==========================================================================
    ' CHARGEMENT DU FORMULAIRE
    ' ==========================================================================
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' While this flag is True, CalculerTousLesTotaux returns at once. Filling the lists and
        ' loading config.xml therefore compute nothing, and the totals are worked out once at the
        ' end with every list and price in place.
        isInitializing = True

        ' L'ordre des listes est celui des index enregistrés dans config.xml : ne pas le changer.
        RemplirListe(ComboBoxKitSolaire, "Sélectionnez", "Kit Photovoltaïque 3.5K", "Kit Photovoltaïque 6K", "Kit Photovoltaïque 9K", "Kit Photovoltaïque 12K", "Kit Photovoltaïque 15K", "Kit Photovoltaïque 20K", "Kit Photovoltaïque 28K", "SAV", "CARPORT")
        RemplirListe(comboboxOnduleur, "Sélectionnez", "Onduleur hybride 3.5K", "Onduleur hybride 10K", "Onduleur hybride 15K")
        RemplirListe(comboboxPanneauSolaire, "Sélectionnez", "Panneau solaire 600 W", "Panneau solaire 700 W")
        RemplirListe(comboboxBatterie, "Sélectionnez", "Batterie lithium 5K", "Batterie lithium 10K", "Batterie lithium 15K")
        RemplirListe(comboboxCoffretPv, "Sélectionnez", "Coffret PV 1E1S", "Coffret PV 2E2S")
        RemplirListe(comboboxCoffretBatterie, "Sélectionnez", "Coffret batterie 2E1S", "Coffret batterie 4E3S")
        RemplirListe(comboboxCoffretAc, "Sélectionnez", "Coffret AC")

        ' An array declared with bound 10 holds 11 entries, "0" to "10". Each entry's index equals
        ' its quantity, so a SelectedIndex stored in config.xml maps straight back to the same
        ' number.
        Dim quantites(10) As String
        For i As Integer = 0 To 10 : quantites(i) = i.ToString() : Next
        For Each cb As ComboBox In {comboboxQteOnduleur, comboboxQteBatterie, comboboxQteCoffretPv, comboboxQteCoffretBatterie, comboboxQteCoffretAc}
            RemplirListe(cb, quantites)
        Next
        ' Bound 60 gives 61 entries, "0" to "60". Panels get a wider range than the other quantity
        ' lists.
        Dim quantitesPanneaux(60) As String
        For i As Integer = 0 To 60 : quantitesPanneaux(i) = i.ToString() : Next
        RemplirListe(comboboxQtePanneauxSolaire, quantitesPanneaux)

        ' All four VAT lists share the same three texts. AppliquerTVAAutomatique selects items by
        ' these exact strings, so "5,5 %" and "20 %" must stay spelled the same in both places.
        For Each cb As ComboBox In {ComboBoxTvaDistributeur, ComboBoxTvaElectricien, ComboBoxTvaPoseur, comboboxTauxTva}
            RemplirListe(cb, "5,5 %", "10 %", "20 %")
        Next

        ' Reprend le devis et les prix enregistrés à la dernière fermeture.
        Dim cheminConfig As String = IO.Path.Combine(Application.StartupPath, "config.xml")
        ' When config.xml is absent, every list keeps its first entry and each price keeps its
        ' initial field value.
        If IO.File.Exists(cheminConfig) Then ChargerConfigDirect(cheminConfig)

        isInitializing = False
        CalculerTousLesTotaux()
    End Sub

    Private Sub RemplirListe(cb As ComboBox, ParamArray elements() As String)
        cb.Items.Clear()
        cb.Items.AddRange(elements)
        ' Selecting index 0 shows the placeholder or "0" at once. It needs at least one element:
        ' on an empty list, setting SelectedIndex to 0 throws ArgumentOutOfRangeException.
        cb.SelectedIndex = 0
    End Sub

    ' ==========================================================================
    ' CALCUL DES TOTAUX (mêmes formules que le PDF)
    ' ==========================================================================
    Private Sub CalculerTousLesTotaux()
        If isInitializing Then Return

        ' prixFixeKit is refreshed on every pass. The PDF handler reads this field, which is why
        ' it calls this method before building the document.
        prixFixeKit = ObtenirMontantKit()

        Dim qOnd As Integer = RecupererQte(comboboxQteOnduleur.Text)
        Dim qPan As Integer = RecupererQte(comboboxQtePanneauxSolaire.Text)
        Dim qBat As Integer = RecupererQte(comboboxQteBatterie.Text)
        Dim qCofPv As Integer = RecupererQte(comboboxQteCoffretPv.Text)
        Dim qCofBat As Integer = RecupererQte(comboboxQteCoffretBatterie.Text)
        Dim qCofAc As Integer = RecupererQte(comboboxQteCoffretAc.Text)

        ' An Integer times a Decimal gives a Decimal with no rounding. For example, 2 units at
        ' 1500 give 3000; a quantity of 0 gives 0 whatever the price.
        Dim totalOnd As Decimal = qOnd * ObtenirPrixOnd()
        Dim totalPan As Decimal = qPan * ObtenirPrixPan()
        Dim totalBat As Decimal = qBat * ObtenirPrixBat()
        Dim totalCofPv As Decimal = qCofPv * ObtenirPrixCofPv()
        Dim totalCofBat As Decimal = qCofBat * ObtenirPrixCofBat()
        Dim totalCofAc As Decimal = qCofAc * ObtenirPrixCofAc()

        labelboxOnduleurPrixHt.Text = totalOnd.ToString("0.00")
        labelboxPanneauxSolairePrixHt.Text = totalPan.ToString("0.00")
        labelboxBatteriePrixHt.Text = totalBat.ToString("0.00")
        labelboxCoffretPvPrixHt.Text = totalCofPv.ToString("0.00")
        labelboxCoffretBatteriePrixHt.Text = totalCofBat.ToString("0.00")
        labelboxCoffretAcPrixHt.Text = totalCofAc.ToString("0.00")
        ' The handling amount is shown and added as a flat sum; it is not multiplied by any other
        ' total.
        labelboxGestionLogistique.Text = pPourcentageGestionKit.ToString("0.00")

        ' The kit complement and the handling amount sit in the equipment subtotal, so they take
        ' the distributor VAT rate.
        Dim totalMateriel As Decimal = totalOnd + totalPan + totalBat + totalCofPv + totalCofBat + totalCofAc + prixFixeKit + pPourcentageGestionKit

        ' Prestation électrique : 3G16 sur la distance EDF (x 4), 2x25 sur la longueur saisie.
        pLongeur3G25 = LireNombrePDF(TextBoxLongeur3g25.Text)
        labelboxPrixCableHt3G16.Text = pPrix3G16.ToString("0.00")
        labelboxPrixCableHt3G25.Text = pPrix3G25.ToString("0.00")
        ' Example: 3G16 at 2 per metre over a 10 m distance gives 2 × 10 × 4 = 80. Adding 2x25 at
        ' 3 per metre over 5 m (15) makes 95.
        pPrixCableTotal = (pPrix3G16 * LireNombrePDF(LabelDistanceEdfPhotovoltaique.Text)) * 4 + pPrix3G25 * pLongeur3G25
        labelboxPrixCableHt.Text = pPrixCableTotal.ToString("0.00")
        ' Panels carry no electrician labour. Their fitting is charged per panel to the installer
        ' through pMoPoseur.
        pPrixMoTotal = (qOnd * pMoOnd) + (qBat * pMoBat) + (qCofBat * pMoCofBat) + (qCofPv * pMoCofPv) + (qCofAc * pMoCofAc)
        labelboxPrixDeLaPrestationElectrique.Text = pPrixMoTotal.ToString("0.00")

        ' An unchecked service adds 0 to the totals, but the cable and labour labels above still
        ' show their computed amounts.
        Dim totalPrestElec As Decimal = If(CheckBoxPrestationInstallationElectrique.Checked, pPrixCableTotal + pPrixMoTotal, 0D)
        Dim totalPrestPoseur As Decimal = If(CheckBoxPrestationPoseurPanneauxSolaire.Checked, qPan * pMoPoseur, 0D)
        labelBoxPrixDeLaPrestationElectricite.Text = totalPrestElec.ToString("0.00")
        labelBoxPrixDeLaPrestationPoseur.Text = totalPrestPoseur.ToString("0.00")

        ' Récapitulatif : chaque partie prend le taux de TVA de sa propre liste.
        Dim totalHT As Decimal = totalMateriel + totalPrestElec + totalPrestPoseur
        ' Each part is taxed at the rate of its own list. Example: equipment 1000 at 0.055 plus
        ' electrical 200 at 0.2 gives 55 + 40 = 95 VAT.
        Dim totalTVA As Decimal = totalMateriel * ObtenirTauxTVA(ComboBoxTvaDistributeur) + totalPrestElec * ObtenirTauxTVA(ComboBoxTvaElectricien) + totalPrestPoseur * ObtenirTauxTVA(ComboBoxTvaPoseur)
        labelboxTotalHt.Text = totalHT.ToString("0.00")
        labelboxMontantTva.Text = totalTVA.ToString("0.00")
        labelboxTotalTTC.Text = (totalHT + totalTVA).ToString("0.00")

        Dim surfacePanneau As Decimal = 0D
        ' Both tests run, so a text containing both numbers would end on 700. "Sélectionnez"
        ' matches neither and gives 0 m².
        If comboboxPanneauSolaire.Text.Contains("600") Then surfacePanneau = pSurfacePanneau600W
        If comboboxPanneauSolaire.Text.Contains("700") Then surfacePanneau = pSurfacePanneau700W
        LabelSurfaceResultat.Text = (qPan * surfacePanneau).ToString("0.00") & " m²"

        ' Run last so the power labels follow the same quantities as the totals.
        UpdatePowerLabels()
    End Sub

    ' ==========================================================================
    ' PUISSANCES
    ' ==========================================================================
    Private Sub UpdatePowerLabels()
        Dim puissanceOnduleur As Decimal = 0D
        ' Matching is on the displayed text. An unrecognised choice gives 0 kW, whatever the
        ' quantity.
        If comboboxOnduleur.Text.Contains("3.5") Then
            puissanceOnduleur = 3.5D
        ElseIf comboboxOnduleur.Text.Contains("15K") Then
            puissanceOnduleur = 15D
        ElseIf comboboxOnduleur.Text.Contains("10K") Then
            puissanceOnduleur = 10D
        End If

        ' "0.##" prints up to two decimals and drops trailing zeros, so 2 × 10 shows as "20 kW".
        labelboxPuissanceOnduleur.Text = (puissanceOnduleur * RecupererQte(comboboxQteOnduleur.Text)).ToString("0.##") & " kW"
        labelboxPuissancePanneauSolaire.Text = PuissancePanneauxKWc().ToString("0.##") & " kWc"
        labelboxPuissanceBatterie.Text = CapaciteBatteriesKWh().ToString("0.##") & " kWh"
    End Sub

    ''' <summary>
    ''' Panneaux x 600 ou 700 W, en kWc. 0 sans panneau choisi.
    ''' </summary>
    Private Function PuissancePanneauxKWc() As Decimal
        Dim watts As Decimal = 0D
        If comboboxPanneauSolaire.Text.Contains("600") Then watts = 600D
        If comboboxPanneauSolaire.Text.Contains("700") Then watts = 700D
        ' Example: 15 panels of 600 W give 15 × 600 / 1000 = 9 kWc. With no panel model chosen,
        ' the result is 0 for any quantity.
        Return RecupererQte(comboboxQtePanneauxSolaire.Text) * watts / 1000D
    End Function

    ''' <summary>
    ''' Batteries x 5, 10 ou 15 kWh ("15K" testé avant "5K", comme ObtenirPrixBat).
    ''' </summary>
    Private Function CapaciteBatteriesKWh() As Decimal
        Dim kwh As Decimal = 0D
        If comboboxBatterie.Text.Contains("15K") Then
            kwh = 15D
        ElseIf comboboxBatterie.Text.Contains("10K") Then
            kwh = 10D
        ElseIf comboboxBatterie.Text.Contains("5K") Then
            kwh = 5D
        End If
        ' With no battery model chosen, kwh stays 0, so the capacity is 0 whatever the quantity.
        Return RecupererQte(comboboxQteBatterie.Text) * kwh
    End Function

    ' ==========================================================================
    ' TVA AUTOMATIQUE : 5,5 % jusqu'à 9 kWc de panneaux, 20 % au-delà
    ' ==========================================================================
    Private Sub AppliquerTVAAutomatique()
        ' The limit is inclusive. 15 × 600 W = 9 kWc gives "5,5 %", while 16 × 600 W = 9.6 kWc
        ' gives "20 %".
        Dim taux As String = If(PuissancePanneauxKWc() <= 9D, "5,5 %", "20 %")

        ' Un taux choisi à la main reste tant que la puissance ne change pas de tranche.
        If taux = dernierTauxTVAAutomatique Then Return
        ' The tranche is recorded before the lists are changed. A later pass in the same tranche
        ' then stops at the check above.
        dernierTauxTVAAutomatique = taux

        ' The three parties always receive the same rate here. comboboxTauxTva is left unchanged.
        ComboBoxTvaDistributeur.SelectedItem = taux
        ComboBoxTvaElectricien.SelectedItem = taux
        ComboBoxTvaPoseur.SelectedItem = taux
    End Sub

#End Region

End Class
