''' <summary>
''' Builds a complete quote by setting the prices straight into Form1's fields and choosing the
''' equipment from the combo boxes, then checks each price line, service, total, VAT rate and power
''' label. PoserPrix stands in for Form2 and runs before the selections, so the totals are computed
''' with these prices. DevisComplet is also shared by CommandesTests as the reference quote.
''' </summary>
Public Class DevisTests

    ''' <summary>
    ''' Prix du devis d'essai, posés dans les champs de Form1 comme après Form2.
    ''' </summary>
    Private Shared Sub PoserPrix(f As Form1)
        ' Each item has a normal price and a lower SAV price, and the SAV kit picks the second
        ' set.
        f.pOnd10 = 1000D : f.pPan600 = 150D : f.pBat10K = 3000D : f.pCofPv1E1S = 200D : f.pCofBat2E1S = 250D : f.pCofAc = 100D
        f.pOnd10SAV = 900D : f.pPan600SAV = 140D : f.pBat10KSAV = 2800D : f.pCofPv1E1SSAV = 180D : f.pCofBat2E1SSAV = 230D : f.pCofAcSAV = 90D
        f.pComp6K = 500D : f.pCompSav = 70D : f.pPourcentageGestionKit = 300D
        f.pPrix3G16 = 3D : f.pPrix3G25 = 8D
        f.pMoOnd = 200D : f.pMoBat = 150D : f.pMoCofBat = 50D : f.pMoCofPv = 40D : f.pMoCofAc = 30D : f.pMoPoseur = 60D
        ' 10 panels with this surface give the 26 m² shown on the surface label.
        f.pSurfacePanneau600W = 2.6D
    End Sub

    ''' <summary>
    ''' Kit 6K, onduleur 10K, 10 panneaux 600 W, batterie 10K et un coffret de chaque sorte ;
    ''' 10 m jusqu'au tableau EDF et 5 m de 2x25.
    ''' </summary>
    Friend Shared Function DevisComplet() As Form1
        Dim f As Form1 = NouveauForm1()
        PoserPrix(f)
        f.LabelDistanceEdfPhotovoltaique.Text = "10"
        f.TextBoxLongeur3g25.Text = "5"
        ' The combo box indexes match the items in the summary: index 2 is the 10K inverter and
        ' 10K battery, and index 1 on a quantity box means one unit.
        f.comboboxOnduleur.SelectedIndex = 2 : f.comboboxQteOnduleur.SelectedIndex = 1
        ' Quantity index 10 means ten panels, which is 6 kWc with 600 W panels.
        f.comboboxPanneauSolaire.SelectedIndex = 1 : f.comboboxQtePanneauxSolaire.SelectedIndex = 10
        f.comboboxBatterie.SelectedIndex = 2 : f.comboboxQteBatterie.SelectedIndex = 1
        f.comboboxCoffretPv.SelectedIndex = 1 : f.comboboxQteCoffretPv.SelectedIndex = 1
        f.comboboxCoffretBatterie.SelectedIndex = 1 : f.comboboxQteCoffretBatterie.SelectedIndex = 1
        f.comboboxCoffretAc.SelectedIndex = 1 : f.comboboxQteCoffretAc.SelectedIndex = 1
        ' The kit is chosen last, and index 2 is the 6K kit, whose fixed price comes from pComp6K.
        f.ComboBoxKitSolaire.SelectedIndex = 2
        Return f
    End Function

    Private Shared Function Montant(d As Decimal) As String
        Return d.ToString("0.00")
    End Function

    <Fact>
    Public Sub Devis_CalculeLignesPrestationsEtTotaux()
        Using f As Form1 = DevisComplet()
            Assert.Equal("Kit Photovoltaïque 6K", f.ComboBoxKitSolaire.Text)
            Assert.Equal(Montant(1000D), f.labelboxOnduleurPrixHt.Text)
            Assert.Equal(Montant(1500D), f.labelboxPanneauxSolairePrixHt.Text)
            Assert.Equal(Montant(3000D), f.labelboxBatteriePrixHt.Text)
            Assert.Equal(Montant(200D), f.labelboxCoffretPvPrixHt.Text)
            Assert.Equal(Montant(250D), f.labelboxCoffretBatteriePrixHt.Text)
            Assert.Equal(Montant(100D), f.labelboxCoffretAcPrixHt.Text)
            Assert.Equal(Montant(300D), f.labelboxGestionLogistique.Text)
            ' The fixed kit price follows pComp6K, so it equals 500 with the normal kit.
            Assert.Equal(500D, f.prixFixeKit)

            ' 3 €/m x 10 m x 4 + 8 €/m x 5 m ; main d'œuvre 200 + 150 + 50 + 40 + 30.
            Assert.Equal(Montant(160D), f.labelboxPrixCableHt.Text)
            Assert.Equal(Montant(470D), f.labelboxPrixDeLaPrestationElectrique.Text)
            Assert.Equal(Montant(630D), f.labelBoxPrixDeLaPrestationElectricite.Text)
            ' The pose is 60 per panel for 10 panels.
            Assert.Equal(Montant(600D), f.labelBoxPrixDeLaPrestationPoseur.Text)

            ' Matériel 6 850 + électricité 630 + pose 600, TVA 5,5 % (6 kWc).
            Assert.Equal(Montant(8080D), f.labelboxTotalHt.Text)
            ' VAT is 5,5 % of 8 080, which is 444,40.
            Assert.Equal(Montant(444.4D), f.labelboxMontantTva.Text)
            Assert.Equal(Montant(8524.4D), f.labelboxTotalTTC.Text)
            ' The surface is 2,6 m² per panel times 10 panels.
            Assert.Equal(Montant(26D) & " m²", f.LabelSurfaceResultat.Text)

            Assert.Equal("10 kW", f.labelboxPuissanceOnduleur.Text)
            Assert.Equal("6 kWc", f.labelboxPuissancePanneauSolaire.Text)
            Assert.Equal("10 kWh", f.labelboxPuissanceBatterie.Text)
        End Using
    End Sub

    <Fact>
    Public Sub KitSAV_PrendLesPrixSAV()
        Using f As Form1 = DevisComplet()
            f.ComboBoxKitSolaire.SelectedItem = "SAV"

            Assert.Equal(Montant(900D), f.labelboxOnduleurPrixHt.Text)
            ' The SAV panel price of 140 times 10 panels gives 1 400.
            Assert.Equal(Montant(1400D), f.labelboxPanneauxSolairePrixHt.Text)
            Assert.Equal(Montant(2800D), f.labelboxBatteriePrixHt.Text)
            Assert.Equal(Montant(90D), f.labelboxCoffretAcPrixHt.Text)
            ' With the SAV kit, the fixed price comes from pCompSav.
            Assert.Equal(70D, f.prixFixeKit)
        End Using
    End Sub

    <Fact>
    Public Sub PrestationDecochee_SortDuHtDeLaTvaEtDuTtc()
        Using f As Form1 = DevisComplet(), automate As New Automate()
            ' Each warning is answered in order: Cancel for the electrical service and OK for the
            ' pose.
            automate.Repondre("garantie pose et branchement", DialogResult.Cancel)
            automate.Repondre("pose des panneaux", DialogResult.OK)

            ' Annuler l'avertissement garde la prestation électrique.
            f.CheckBoxPrestationInstallationElectrique.Checked = False
            ' Attendre polls until the box is checked again, because a cancelled warning puts the
            ' check mark back after the change.
            Assert.True(Attendre(Function() f.CheckBoxPrestationInstallationElectrique.Checked))
            Assert.Equal(Montant(8080D), f.labelboxTotalHt.Text)

            ' Valider l'avertissement retire la pose : 8 080 - 600.
            f.CheckBoxPrestationPoseurPanneauxSolaire.Checked = False
            Assert.True(automate.Termine)
            Assert.False(f.CheckBoxPrestationPoseurPanneauxSolaire.Checked)
            Assert.Equal(Montant(0D), f.labelBoxPrixDeLaPrestationPoseur.Text)
            Assert.Equal(Montant(7480D), f.labelboxTotalHt.Text)
            ' Once the pose is gone, VAT is 5,5 % of 7 480, which is 411,40, and TTC is 7 891,40.
            Assert.Equal(Montant(411.4D), f.labelboxMontantTva.Text)
            Assert.Equal(Montant(7891.4D), f.labelboxTotalTTC.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TvaAutomatique_ChangeDeTrancheAuDelaDe9kWc_EtGardeUnTauxChoisi()
        Using f As Form1 = DevisComplet()
            Dim taux = Function() {f.ComboBoxTvaDistributeur.Text, f.ComboBoxTvaElectricien.Text, f.ComboBoxTvaPoseur.Text}

            ' 15 panels of 600 W give 9 kWc, still in the 5,5 % bracket.
            f.comboboxQtePanneauxSolaire.SelectedIndex = 15   ' 9 kWc
            Assert.Equal({"5,5 %", "5,5 %", "5,5 %"}, taux())

            ' 16 panels give 9,6 kWc, over 9 kWc, so all three rates switch to 20 %.
            f.comboboxQtePanneauxSolaire.SelectedIndex = 16   ' 9,6 kWc
            Assert.Equal({"20 %", "20 %", "20 %"}, taux())

            ' Un taux choisi à la main reste tant que la tranche ne change pas.
            f.ComboBoxTvaDistributeur.SelectedItem = "10 %"
            ' At 17 panels the bracket is still 20 %, so the rate chosen by hand stays.
            f.comboboxQtePanneauxSolaire.SelectedIndex = 17
            Assert.Equal({"10 %", "20 %", "20 %"}, taux())

            ' Going back under the limit changes the bracket, which resets all three rates, the
            ' chosen one included.
            f.comboboxQtePanneauxSolaire.SelectedIndex = 15
            Assert.Equal({"5,5 %", "5,5 %", "5,5 %"}, taux())
        End Using
    End Sub

    <Fact>
    Public Sub SelectionnezOuQuantiteZero_NAjouteRien()
        Using f As Form1 = DevisComplet()
            ' Index 0 is the placeholder entry, and a placeholder or a quantity of zero adds
            ' nothing to prices, power or surface.
            f.comboboxOnduleur.SelectedIndex = 0
            f.comboboxQtePanneauxSolaire.SelectedIndex = 0

            Assert.Equal(Montant(0D), f.labelboxOnduleurPrixHt.Text)
            Assert.Equal(Montant(0D), f.labelboxPanneauxSolairePrixHt.Text)
            Assert.Equal("0 kW", f.labelboxPuissanceOnduleur.Text)
            Assert.Equal("0 kWc", f.labelboxPuissancePanneauSolaire.Text)
            Assert.Equal(Montant(0D) & " m²", f.LabelSurfaceResultat.Text)
            ' Reste : batterie 3 000, coffrets 550, kit 500, gestion 300 et l'électricité 630, dont la
            ' main d'œuvre suit les quantités comme dans le PDF.
            Assert.Equal(Montant(4980D), f.labelboxTotalHt.Text)
        End Using
    End Sub

End Class
