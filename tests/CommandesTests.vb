''' <summary>
''' Drives the secondary windows of a complete quote (Form2 prices, Form3 electrical values, Form4
''' rates) through the automate and checks that their values reach the quote totals and the config
''' file. It also covers saving and reloading, save failures, PDF output, clearing the customer and
''' quitting. Most tests start from DevisTests.DevisComplet, whose HT total is 8 080 and TTC total 8
''' 524,40. Each scripted window handler runs while the button click that opened the window is still
''' inside its call, so every assertion comes after that click.
''' </summary>
Public Class CommandesTests

    ''' <summary>
    ''' Uses the same two-decimal format as the quote labels, so expected amounts are compared as
    ''' the form displays them in the current culture.
    ''' </summary>
    Private Shared Function Montant(d As Decimal) As String
        Return d.ToString("0.00")
    End Function

    <Fact>
    Public Sub Form2_LesPrixSaisisArriventDansLeDevisEtConfigXml()
        Using f As Form1 = DevisTests.DevisComplet(), automate As New Automate(f)
            Dim prixAffiche As String = Nothing
            Dim refuse As Boolean
            ' Form2 is scripted to edit three prices, submit one bad value, fix it and submit
            ' again, so a single window shows both the refusal and the acceptance.
            automate.Quand("Form2", Sub(w)
                                        Dim f2 = DirectCast(w, Form2)
                                        prixAffiche = f2.textboxPrixPanneauSolaire600W.Text
                                        ' A space as thousands separator and a comma as decimal
                                        ' mark are accepted, and the value is read as 1 234,5.
                                        f2.TextBoxPrixOnduleur10.Text = "1 234,5"
                                        ' Une faute de frappe est refusée, la fenêtre reste ouverte.
                                        f2.TextBoxComplement6K.Text = "65O"
                                        Cliquer(f2.btnValider)
                                        ' A refused submit leaves DialogResult at None, which is
                                        ' how the test sees that the window stayed open.
                                        refuse = f2.DialogResult = DialogResult.None
                                        f2.TextBoxComplement6K.Text = "650"
                                        Cliquer(f2.btnValider)
                                    End Sub)
            ' The error message must quote the rejected text itself, here with a letter O in place
            ' of a zero.
            automate.Repondre("Montant incorrect : « 65O »")

            Cliquer(f.boutonOuvrirForm2)

            Assert.True(automate.Termine)
            Assert.True(refuse)
            ' The panel price field is filled from the current 150 and is formatted with plain
            ' ToString, not with two decimals.
            Assert.Equal(150D.ToString(), prixAffiche)
            ' The inverter field is stored as a number in pOnd10, while the untouched panel price
            ' stays at 150.
            Assert.Equal(1234.5D, f.pOnd10)
            Assert.Equal(150D, f.pPan600)
            Assert.Equal(Montant(1234.5D), f.labelboxOnduleurPrixHt.Text)
            ' 8 080 + 234,50 d'onduleur + 150 de complément de kit.
            Assert.Equal(Montant(8464.5D), f.labelboxTotalHt.Text)
            Dim config As String = File.ReadAllText(CheminConfig)
            ' The config file stores the new price with a dot as decimal mark, whatever the
            ' display culture.
            Assert.Contains("<PrixOnduleur10>1234.5</PrixOnduleur10>", config)
            Assert.Contains("<Complement6K>650</Complement6K>", config)
        End Using
    End Sub

    <Fact>
    Public Sub Form2_ChampsProteges_MotDePasse()
        Using f As Form1 = NouveauForm1(), automate As New Automate(f)
            Dim apresMauvais, apresBon As Boolean
            automate.Quand("Form2", Sub(w)
                                        Dim f2 = DirectCast(w, Form2)
                                        ' The first double-click is answered with a wrong
                                        ' password, so the protected field must still be read-only
                                        ' afterwards.
                                        Appeler(f2.TextBoxMoOnduleur, "OnDoubleClick", EventArgs.Empty)
                                        apresMauvais = f2.TextBoxMoBatterie.ReadOnly
                                        ' The second double-click, on another protected field, is
                                        ' answered with the right password, and this also unlocks
                                        ' TextBoxMoBatterie, which is checked here.
                                        Appeler(f2.TextBoxPrix3G16, "OnDoubleClick", EventArgs.Empty)
                                        apresBon = f2.TextBoxMoBatterie.ReadOnly
                                        Cliquer(f2.btnAnnuler)
                                    End Sub)
            ' The scripted answers are given in the order the prompts appear: password, error,
            ' password, confirmation.
            automate.Saisir("Déverrouillage de sécurité", "mauvais")
            automate.Repondre("Mot de passe incorrect")
            automate.Saisir("Déverrouillage de sécurité", "durex")
            automate.Repondre("déverrouillés")

            Cliquer(f.boutonOuvrirForm2)

            Assert.True(automate.Termine)
            Assert.True(apresMauvais)
            Assert.False(apresBon)
        End Using
    End Sub

    <Fact>
    Public Sub Form3_ValeursElectriquesDansLeDevis_AmperagesSelonLeCompteur()
        Using f As Form1 = DevisTests.DevisComplet(), automate As New Automate(f)
            Dim triphase As String() = Nothing, mono As String() = Nothing
            automate.Quand("Form3", Sub(w)
                                        Dim f3 = DirectCast(w, Form3)
                                        ' The amperage list depends on the meter type, so each
                                        ' list is captured just after switching the type.
                                        f3.ComboBoxCompteurMonoTriphase.SelectedItem = "Triphasé"
                                        triphase = f3.ComboBoxAmperageDisjoncteur.Items.Cast(Of String)().ToArray()
                                        f3.ComboBoxCompteurMonoTriphase.SelectedItem = "Mono"
                                        mono = f3.ComboBoxAmperageDisjoncteur.Items.Cast(Of String)().ToArray()
                                        ' "30 A" appears in both lists, so it can still be
                                        ' selected after switching back to Mono.
                                        f3.ComboBoxAmperageDisjoncteur.SelectedItem = "30 A"
                                        f3.TextBoxDistanceTableauPhotovoltaique.Text = "12"
                                        f3.TextBoxSurfaceToiture.Text = "40"
                                        Cliquer(f3.boutonValider)
                                    End Sub)

            Cliquer(f.boutonOuvrirForm3)

            Assert.True(automate.Termine)
            ' The three-phase list starts at 10 A and has eight values, while the single-phase
            ' list has six.
            Assert.Equal({"10 A", "15 A", "20 A", "25 A", "30 A", "40 A", "50 A", "60 A"}, triphase)
            Assert.Equal({"15 A", "30 A", "40 A", "45 A", "50 A", "60 A"}, mono)
            Assert.Equal("Mono", f.LabelDisjoncteurMonoTriphase.Text)
            Assert.Equal("30 A", f.LabelAmperageDisjoncteur.Text)
            Assert.Equal("12", f.LabelDistanceEdfPhotovoltaique.Text)
            ' The roof surface chosen in Form3 is written back into the main form's own text box.
            Assert.Equal("40", f.TextBoxSurfaceToiture.Text)
            ' 3 €/m x 12 m x 4 + 8 €/m x 5 m.
            Assert.Equal(Montant(184D), f.labelboxPrixCableHt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SauvegarderPuisCharger_RestitueToutLeDevis()
        ' The file is created outside the config location and removed in Finally, even if an
        ' assertion fails.
        Dim fichier As String = FichierTemporaire(".xml")
        Try
            Using f As Form1 = DevisTests.DevisComplet(), automate As New Automate(f)
                ' These customer fields are set only here, so finding them again after reload
                ' shows they went through the file and not through defaults.
                f.TextBoxNom.Text = "DUPONT" : f.TextBoxVille.Text = "Albi"
                f.LabelAmperageDisjoncteur.Text = "45 A"
                automate.Quand("Save", Sub(w) ChoisirFichier(w, fichier))
                Cliquer(f.boutonSauvegarder)
                Assert.True(automate.Termine)
            End Using

            ' A fresh form is used for loading, so every restored value has to come from the
            ' chosen file.
            Using f As Form1 = NouveauForm1(), automate As New Automate(f)
                automate.Quand("Open", Sub(w) ChoisirFichier(w, fichier))
                Cliquer(f.boutonCharger)

                Assert.True(automate.Termine)
                Assert.Equal("DUPONT", f.TextBoxNom.Text)
                Assert.Equal("Albi", f.TextBoxVille.Text)
                Assert.Equal("45 A", f.LabelAmperageDisjoncteur.Text)
                Assert.Equal("Kit Photovoltaïque 6K", f.ComboBoxKitSolaire.Text)
                Assert.Equal("Onduleur hybride 10K", f.comboboxOnduleur.Text)
                Assert.Equal("10", f.comboboxQtePanneauxSolaire.Text)
                ' Prices and lengths are restored as well as labels: pLongeur3G25 gets back the 5
                ' m from the cable text box.
                Assert.Equal(1000D, f.pOnd10)
                Assert.Equal(5D, f.pLongeur3G25)
                ' The same 8 524,40 as before the save shows that loading recomputes the totals.
                Assert.Equal(Montant(8524.4D), f.labelboxTotalTTC.Text)
            End Using
        Finally
            File.Delete(fichier)
        End Try
    End Sub

    <Fact>
    Public Sub Sauvegarder_EcritureImpossible_EstSignalee()
        ' Un fichier ordinaire tient lieu de dossier : le fichier choisi ne peut pas être écrit.
        Dim fichier As String = FichierTemporaire(".txt")
        ' The empty file stands where a folder is expected, so the combined path below cannot be
        ' created.
        File.WriteAllText(fichier, "")
        Try
            Using f As Form1 = DevisTests.DevisComplet(), automate As New Automate(f)
                ' The target sits "inside" a plain file, so writing to it fails and the error
                ' message is expected.
                automate.Quand("Save", Sub(w) ChoisirFichier(w, Path.Combine(fichier, "CONFIG.XML")))
                automate.Repondre("Erreur de sauvegarde")
                Cliquer(f.boutonSauvegarder)
                Assert.True(automate.Termine)

                ' Un dossier à la place de config.xml : l'enregistrement automatique échoue aussi.
                Directory.CreateDirectory(CheminConfig)
                ' Opening Form4 is expected to bring up the save error once Form4 has been
                ' answered, because its tariffs are written to the config path.
                automate.Repondre("Form4").Repondre("Erreur de sauvegarde")
                Cliquer(f.BoutonOuvrirForm4)
                Assert.True(automate.Termine)
            End Using
        Finally
            File.Delete(fichier)
            ' CheminConfig must be removed here, or later tests that read or write the config
            ' would find a folder.
            If Directory.Exists(CheminConfig) Then Directory.Delete(CheminConfig)
        End Try
    End Sub

    <Fact>
    Public Sub CreerPDF_ContientLeClientEtLAmperageSansDoubleUnite()
        Dim fichier As String = FichierTemporaire(".pdf")
        Try
            Using f As Form1 = DevisTests.DevisComplet(), automate As New Automate(f)
                f.TextBoxNom.Text = "DUPONT" : f.TextBoxPrenom.Text = "Jean"
                f.LabelAmperageDisjoncteur.Text = "30 A"
                automate.Quand("Save", Sub(w) ChoisirFichier(w, fichier))
                automate.Repondre("PDF créé avec succès")

                Cliquer(f.boutonCreerPDF)

                Assert.True(automate.Termine)
            End Using

            ' All page texts are joined so that a phrase split across pages can still be found.
            Dim contenu As String = String.Join("", PagesPdf(fichier))
            Assert.Contains("DUPONT Jean", contenu)
            Assert.Contains("(30 A)", contenu)
            ' The amperage label already holds its unit, so the PDF must not add a second "A".
            Assert.DoesNotContain("30 A A", contenu)
        Finally
            File.Delete(fichier)
        End Try
    End Sub

    <Fact>
    Public Sub Effacer_VideLeClientSeulement()
        Using f As Form1 = DevisTests.DevisComplet()
            f.TextBoxNom.Text = "DUPONT" : f.TextBoxPrenom.Text = "Jean" : f.TextBoxAdresse.Text = "1 rue Haute"
            f.TextBoxCodePostal.Text = "81000" : f.TextBoxVille.Text = "Albi" : f.TextBoxTelephoneFixe.Text = "05"
            f.TextBoxTelephoneMobile.Text = "06" : f.TextBoxMail.Text = "j@d.fr" : f.TextBoxSurfaceToiture.Text = "40"

            Cliquer(f.BoutonEffacerClient)

            ' All eight contact fields are emptied, whatever they held.
            For Each t As TextBox In {f.TextBoxNom, f.TextBoxPrenom, f.TextBoxAdresse, f.TextBoxCodePostal, f.TextBoxVille, f.TextBoxTelephoneFixe, f.TextBoxTelephoneMobile, f.TextBoxMail}
                Assert.Equal("", t.Text)
            Next
            ' The roof surface, the equipment and the totals stay, so clearing touches only the
            ' customer.
            Assert.Equal("40", f.TextBoxSurfaceToiture.Text)
            Assert.Equal("Onduleur hybride 10K", f.comboboxOnduleur.Text)
            Assert.Equal(Montant(8524.4D), f.labelboxTotalTTC.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Form4_TarifsDansLaPrestationElectrique_Form5SOuvre()
        Using f As Form1 = DevisTests.DevisComplet(), automate As New Automate(f)
            Dim affiche As String = Nothing
            Dim refuse As Boolean
            automate.Quand("Form4", Sub(w)
                                        Dim f4 = DirectCast(w, Form4)
                                        affiche = f4.TextBoxMoBatterie.Text
                                        ' The inverter labor goes from 200 to 250, which later
                                        ' raises the labor total by 50.
                                        f4.TextBoxMoOnduleur.Text = "250"
                                        ' Un champ vidé est refusé, la fenêtre reste ouverte.
                                        f4.TextBoxPrix3G16.Text = ""
                                        Cliquer(f4.BoutonEnregistrerTarifs)
                                        ' As in Form2, an empty field leaves DialogResult at None
                                        ' and the window open.
                                        refuse = f4.DialogResult = DialogResult.None
                                        f4.TextBoxPrix3G16.Text = "4,5"
                                        Cliquer(f4.BoutonEnregistrerTarifs)
                                    End Sub)
            automate.Repondre("Montant incorrect")
            ' Form5 is answered with Cancel, so the test only checks that it opens from the main
            ' form.
            automate.Repondre("Form5", DialogResult.Cancel)

            Cliquer(f.BoutonOuvrirForm4)
            Cliquer(f.BoutonOuvrirForm5)

            Assert.True(automate.Termine)
            Assert.True(refuse)
            ' The field shows the battery labor of 150 with two decimals, unlike the Form2 price
            ' field.
            Assert.Equal(150D.ToString("0.00"), affiche)
            ' The new 250 is stored in pMoOnd.
            Assert.Equal(250D, f.pMoOnd)
            ' Câbles 4,5 x 10 x 4 + 40, main d'œuvre 470 + 50.
            Assert.Equal(Montant(220D), f.labelboxPrixCableHt.Text)
            Assert.Equal(Montant(520D), f.labelboxPrixDeLaPrestationElectrique.Text)
            ' The electricity total is cable plus labor: 220 + 520 = 740.
            Assert.Equal(Montant(740D), f.labelBoxPrixDeLaPrestationElectricite.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Quitter_Ferme_LaCroixSeuleNon_EtLeDevisEstRecharge()
        Dim f As Form1 = DevisTests.DevisComplet()
        Using automate As New Automate(f)
            automate.Repondre("Quitter")
            ' Reading Handle creates the window, so Close below goes through the real closing
            ' path.
            Dim poignee As IntPtr = f.Handle

            ' Closing with the window cross brings up the Quitter prompt, and the answer scripted
            ' for it leaves the form open and not disposed.
            f.Close()
            Assert.True(automate.Termine)
            Assert.False(f.IsDisposed)

            ' The Quitter button closes and disposes the form, and the quote is stored during that
            ' close.
            Cliquer(f.BoutonQuitter)
            Assert.True(f.IsDisposed)
        End Using

        ' Le devis gardé à la fermeture revient au chargement suivant.
        Using suivant As New Form1()
            ' The next form, once loaded, shows the inverter and the TTC total of the closed
            ' quote.
            Charger(suivant)
            Assert.Equal("Onduleur hybride 10K", suivant.comboboxOnduleur.Text)
            Assert.Equal(Montant(8524.4D), suivant.labelboxTotalTTC.Text)
        End Using
    End Sub

End Class
