Imports Microsoft.Web.WebView2.Core

Public Class RendementTests

    ''' <summary>
    ''' Wraps a raw text in the event-args type that Form6's private Carte_MessageRecu handler
    ''' receives, so tests can feed map messages without a loaded page.
    ''' </summary>
    Private Shared Function MessageCarte(texte As String) As CoreWebView2WebMessageReceivedEventArgs
        Return New CoreWebView2WebMessageReceivedEventArgs(texte)
    End Function

    ''' <summary>
    ''' Shows Form6 non-modally and pumps messages for up to 20 s until the status label starts with
    ''' "Recherchez"; only after that is the form ready for the tests that drive it.
    ''' </summary>
    Private Shared Function Form6Ouvert() As Form6
        Dim f6 As New Form6()
        f6.Show()
        Assert.True(Attendre(Function() f6.LblEtat.Text.StartsWith("Recherchez")))
        Return f6
    End Function

    <Fact>
    Public Sub Rendement_TransmetLeDevisAForm6_EtLaSurfaceMesureeRevientDansLeDevis()
        ' Passing Form1 to the Automate excludes it from the top-window search, so steps only
        ' match windows opened over the quote.
        Using f As Form1 = DevisTests.DevisComplet(), automate As New Automate(f)
            f.TextBoxAdresse.Text = "1 rue de la République" : f.TextBoxCodePostal.Text = "69001" : f.TextBoxVille.Text = "Lyon"
            Dim puissance, ttc, batterie As Decimal
            Dim adresse As String = Nothing, latitude As String = Nothing, coordonnees As String = Nothing
            ' This step runs posted on Form6's own message loop, so it can read the values Form1
            ' handed over while Form6 is still modal and then close it with Cancel.
            automate.Quand("Form6", Sub(w)
                                        Dim f6 = DirectCast(w, Form6)
                                        puissance = f6.PuissanceInitialeKW : ttc = f6.InvestissementTTC
                                        batterie = f6.CapaciteBatterieKWh : adresse = f6.AdresseInitiale
                                        ' Attendre keeps messages flowing inside the step so the
                                        ' lookup of the transmitted address can finish before the
                                        ' latitude, written with six decimals, is read.
                                        Attendre(Function() f6.LblEtat.Text.StartsWith("Lieu trouvé"))
                                        latitude = f6.TxtLatitude.Text
                                        ' The expected "Surface envoyée" box opens during this
                                        ' call; the timer keeps ticking because the step was
                                        ' posted, so the second queued step answers that box and
                                        ' the call then returns.
                                        Appeler(f6, "Carte_MessageRecu", f6.WebViewCarte, MessageCarte("SURFACE|85.50"))
                                        ' A plain "lat;lon" message only moves the coordinates;
                                        ' the assertion below checks both text boxes took them
                                        ' exactly.
                                        Appeler(f6, "Carte_MessageRecu", f6.WebViewCarte, MessageCarte("45.75;4.85"))
                                        coordonnees = f6.TxtLatitude.Text & ";" & f6.TxtLongitude.Text
                                        f6.DialogResult = DialogResult.Cancel
                                    End Sub)
            ' The match is on a substring, so "85" also covers whatever decimals follow in the box
            ' text.
            automate.Repondre("Surface envoyée dans le devis : 85")

            ' Cliquer runs the button handler synchronously, and it returns only once Form6 has
            ' closed, so both steps must already be done on the next line.
            Cliquer(f.BoutonOuvrirForm6)

            Assert.True(automate.Termine)
            Assert.Equal(6D, puissance)
            Assert.Equal(8524.4D, ttc)
            Assert.Equal(10D, batterie)
            Assert.Equal("1 rue de la République 69001 Lyon", adresse)
            Assert.Equal("45.764000", latitude)
            Assert.Equal("45.75;4.85", coordonnees)
            ' The expected text is formatted with the current culture, so the check holds whether
            ' the decimal separator is a comma or a point.
            Assert.Equal(85.5D.ToString("0.00"), f.TextBoxSurfaceToiture.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RechercheDeLieu_TrouveInconnuOuVide()
        ' The steps are matched in queue order: the unknown-place box must come before the
        ' empty-input box.
        Using f6 As Form6 = Form6Ouvert(), automate As New Automate()
            automate.Repondre("Aucun lieu correspondant")
            automate.Repondre("Veuillez saisir une ville")

            ' The query has no accent but is expected to resolve to "Nîmes" with fixed six-decimal
            ' coordinates.
            f6.TxtRechercheLieu.Text = "nimes"
            Cliquer(f6.BtnRechercherLieu)
            Assert.True(Attendre(Function() f6.LblEtat.Text.StartsWith("Lieu trouvé")))
            Assert.Equal("43.836700", f6.TxtLatitude.Text)
            Assert.Equal("4.360100", f6.TxtLongitude.Text)
            Assert.Equal("Nîmes, 30000, France", f6.LblAdresseTrouvee.Text)

            f6.TxtRechercheLieu.Text = "Atlantide"
            Cliquer(f6.BtnRechercherLieu)
            Assert.True(Attendre(Function() f6.LblEtat.Text = "Lieu non trouvé."))

            ' Whitespace only counts as empty input, which gives the "Veuillez saisir une ville"
            ' box answered by the second step.
            f6.TxtRechercheLieu.Text = "  "
            Cliquer(f6.BtnRechercherLieu)
            Assert.True(automate.Termine)
        End Using
    End Sub

    <Fact>
    Public Sub PVGIS_RemplitLesDouzeMois_PuisOuvreForm7()
        Using f6 As Form6 = Form6Ouvert(), automate As New Automate()
            f6.InvestissementTTC = 9000D : f6.CapaciteBatterieKWh = 10D
            ' The latitude uses a comma and the longitude a point, so the calculation has to
            ' accept both separators.
            f6.TxtLatitude.Text = "45,764" : f6.TxtLongitude.Text = "4.8357"
            Cliquer(f6.BtnCalculerPVGIS)
            Assert.True(Attendre(Function() f6.LblEtat.Text = "Calcul PVGIS terminé."))

            Dim mois As Decimal() = f6.ProductionsMensuellesKWh
            Assert.Equal(12, mois.Length)
            Assert.All(mois, Sub(m) Assert.True(m > 0D))
            ' The twelve monthly values must add up to the annual total within two decimal places.
            Assert.Equal(f6.ProductionAnnuelleKWh, mois.Sum(), 2)
            ' For example, an annual total of 7 200 kWh is expected to show as 1 200 in N0 format,
            ' with the culture's group separator, followed by the unit.
            Assert.Equal((CDbl(f6.ProductionAnnuelleKWh) / 6).ToString("N0") & " kWh/kWc/an", f6.LblProductivite.Text)
            Assert.Contains("Décembre", f6.TxtResultatsMensuels.Text)

            Dim production As Decimal, investissement As Decimal
            automate.Quand("Form7", Sub(w)
                                        Dim f7 = DirectCast(w, Form7)
                                        production = f7.ProductionAnnuelleKWh : investissement = f7.InvestissementInitialTTC
                                        ' Closing the window ends Form7 so the click on the next
                                        ' line can return.
                                        w.Close()
                                    End Sub)
            Cliquer(f6.BtnOuvrirForm7)
            Assert.True(automate.Termine)
            Assert.Equal(f6.ProductionAnnuelleKWh, production)
            Assert.Equal(9000D, investissement)
        End Using
    End Sub

    <Fact>
    Public Sub OrientationEnTexte_SecteursEtBornes()
        Using f6 As New Form6()
            Dim attendus As New Dictionary(Of Double, String) From {
                {0, "SUD"}, {11.25, "SUD"}, {11.26, "SUD-SUD-OUEST"}, {-11.26, "SUD-SUD-EST"},
                {-45, "SUD-EST"}, {45, "SUD-OUEST"}, {-90, "EST"}, {90, "OUEST"},
                {-135, "NORD-EST"}, {135, "NORD-OUEST"}, {168.75, "NORD-NORD-OUEST"}, {180, "NORD"}, {-180, "NORD"}}
            ' The bounds show that the value is folded into 22.5-degree sectors: 11.25 still gives
            ' SUD and 11.26 gives the next sector, negative values turn east and both ±180 give
            ' NORD.
            For Each a In attendus
                Assert.Equal(a.Value, CStr(Appeler(f6, "OrientationEnTexte", a.Key)))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' 500 kWh chaque mois pour 6 kWc, 10 kWh de batterie et 3 650 kWh consommés par an
    ''' (10 kWh par jour) : 40 % de PV direct, soit 200 kWh par mois.
    ''' </summary>
    Private Shared Function Form7Ouvert(investissement As Decimal) As Form7
        Dim f7 As New Form7() With {
            .ProductionAnnuelleKWh = 6000D, .PuissancePVGISReferenceKW = 6D,
            .InvestissementInitialTTC = investissement, .CapaciteBatterieKWh = 10D,
            .ProductionsMensuellesKWh = Enumerable.Repeat(500D, 12).ToArray()}
        ' Form7 computes only once it is shown and loaded; the production label is the sign that
        ' loading has finished.
        f7.Show()
        Assert.True(Attendre(Function() Champ(Of Label)(f7, "lblProduction").Text.StartsWith("Production annuelle")))
        ' Setting the consumption after loading reruns the simulation, as the zero-consumption
        ' test shows.
        Champ(Of NumericUpDown)(f7, "nudConsommationEDF").Value = 3650D
        Return f7
    End Function

    ''' <summary>
    ''' Reads a private field holding a result object, then one named field of that object, through
    ''' reflection on its runtime type.
    ''' </summary>
    Private Shared Function Resultat(f7 As Form7, nom As String, valeur As String) As Decimal
        Return Champ(Of Decimal)(Champ(Of Object)(f7, nom), valeur)
    End Function

    <Fact>
    Public Sub Form7_SimulationSansEtAvecBatterie()
        Using f7 As Form7 = Form7Ouvert(5000D)
            ' Sans batterie, le besoin restant (3 650 - 12 x 200) est acheté à EDF.
            Assert.Equal(1250D, Math.Round(Resultat(f7, "dernierSansBatterie", "EDF"), 6))
            ' (3 650 − 1 250) / 3 650 = 65.753…%, which rounds to 65.75.
            Assert.Equal(65.75D, Math.Round(Resultat(f7, "dernierSansBatterie", "Autonomie"), 2))
            Assert.Equal(0D, Resultat(f7, "dernierSansBatterie", "Batterie"))
            ' Avec 8,5 kWh utiles par jour, le surplus stocké (rendement 0,9) couvre tout ce besoin.
            Assert.Equal(1250D, Math.Round(Resultat(f7, "dernierAvecBatterie", "Batterie"), 6))
            Assert.Equal(0D, Math.Round(Resultat(f7, "dernierAvecBatterie", "EDF"), 6))
            Assert.Equal(100D, Math.Round(Resultat(f7, "dernierAvecBatterie", "Autonomie"), 6))
            Assert.Equal(12, Champ(Of DataGridView)(f7, "grilleMensuelle").Rows.Count)
            ' The expected text contains the multiplication sign, not the letter x.
            Assert.Equal("Configuration : 1 × 10 kWh", Champ(Of Label)(f7, "lblDetailBatteries").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Form7_AnneeDAmortissement_EtExportPDF()
        Dim fichier As String = FichierTemporaire(".pdf")
        Try
            Using f7 As Form7 = Form7Ouvert(5000D), automate As New Automate(f7)
                Cliquer(Bouton(f7, "Calculer l'amortissement"))
                Dim etiquetteResume As Label = Champ(Of Label)(f7, "lblResume")
                Assert.True(Attendre(Function() etiquetteResume.Text <> ""))

                ' Gain de l'année 1 : 3 650 x 0,25 + 2 211,11 x 0,04 ; le prix monte de 2 % par an.
                Assert.StartsWith("Installation amortie au cours de la 5e année", etiquetteResume.Text)
                Dim grille As DataGridView = Champ(Of DataGridView)(f7, "grille")
                Assert.Equal(25, grille.Rows.Count)
                ' Row index 3 is year 4, which still has a remainder; row index 4 is year 5, which
                ' reaches zero, in line with the summary. Both are compared as currency strings in
                ' the current culture.
                Assert.NotEqual(0D.ToString("C2"), grille.Rows(3).Cells("Reste").Value)
                Assert.Equal(0D.ToString("C2"), grille.Rows(4).Cells("Reste").Value)

                ' ChoisirFichier types the path into Mono's save dialog and clicks Save; the
                ' success box is answered next.
                automate.Quand("Save", Sub(w) ChoisirFichier(w, fichier))
                automate.Repondre("PDF enregistré avec succès")
                Cliquer(Bouton(f7, "Enregistrer en PDF"))
                Assert.True(automate.Termine)
            End Using

            ' The PDF is read after Form7 is disposed. The page contents are decoded in code page
            ' 1252, so "(Janvier)" is matched as a literal string operand.
            Dim pages As String() = PagesPdf(fichier)
            Assert.Equal(2, pages.Length)
            Dim contenu As String = String.Join("", pages)
            Assert.Contains("TABLEAU D'AMORTISSEMENT", contenu)
            Assert.Contains("(Janvier)", contenu)
        Finally
            ' Runs even when an assertion fails. File.Delete raises no error when the file was
            ' never written.
            File.Delete(fichier)
        End Try
    End Sub

    <Fact>
    Public Sub Form7_SansConsommation_DemandeLaConsommation()
        Using f7 As Form7 = Form7Ouvert(5000D), automate As New Automate(f7)
            automate.Repondre("Renseignez la consommation annuelle EDF.")

            ' A consumption of zero empties the monthly grid and replaces the autonomy text with a
            ' prompt.
            Champ(Of NumericUpDown)(f7, "nudConsommationEDF").Value = 0D
            Assert.Equal(0, Champ(Of DataGridView)(f7, "grilleMensuelle").Rows.Count)
            Assert.StartsWith("Renseignez la consommation", Champ(Of Label)(f7, "lblAutonomie").Text)

            Cliquer(Bouton(f7, "Calculer l'amortissement"))
            ' Messages are pumped here until the prompt box has been answered, before the grid is
            ' checked to be still empty.
            Assert.True(Attendre(Function() automate.Termine))
            Assert.Equal(0, Champ(Of DataGridView)(f7, "grille").Rows.Count)
        End Using
    End Sub

End Class
