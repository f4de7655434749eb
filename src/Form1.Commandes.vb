Partial Public Class Form1

#Region "Commandes"

    ' ==========================================================================
    ' 2 - PARAMÈTRE PHOTOVOLTAIQUE (Form2)
    ' ==========================================================================
    Private Sub boutonOuvrirForm2_Click(sender As Object, e As EventArgs) Handles boutonOuvrirForm2.Click
        ' Using disposes the dialog even on the early Return. Every value is copied in before
        ' ShowDialog and read back only after OK.
        Using f As New Form2()
            f.PrixOnduleur3K5 = pOnd3K5 : f.PrixOnduleur15 = pOnd15 : f.PrixOnduleur10 = pOnd10
            f.PrixPanneauSolaire600W = pPan600 : f.PrixPanneauSolaire700W = pPan700
            f.PrixBatterie5K = pBat5K : f.PrixBatterie10K = pBat10K : f.PrixBatterie15K = pBat15K
            f.PrixCoffretPv1E1S = pCofPv1E1S : f.PrixCoffretPv2E2S = pCofPv2E2S
            f.PrixCoffretBatterie2E1S = pCofBat2E1S : f.PrixCoffretBatterie4E3S = pCofBat4E3S : f.PrixCoffretAc = pCofAc
            f.PrixOnduleur3K5SAV = pOnd3K5SAV : f.PrixOnduleur10SAV = pOnd10SAV : f.PrixOnduleur15SAV = pOnd15SAV
            f.PrixPanneauSolaire600WSAV = pPan600SAV : f.PrixPanneauSolaire700WSAV = pPan700SAV
            f.PrixBatterie5KSAV = pBat5KSAV : f.PrixBatterie10KSAV = pBat10KSAV : f.PrixBatterie15KSAV = pBat15KSAV
            f.PrixCoffretPv1E1SSAV = pCofPv1E1SSAV : f.PrixCoffretPv2E2SSAV = pCofPv2E2SSAV
            f.PrixCoffretBatterie2E1SSAV = pCofBat2E1SSAV : f.PrixCoffretBatterie4E3SSAV = pCofBat4E3SSAV : f.PrixCoffretAcSAV = pCofAcSAV
            f.Prix3G16 = pPrix3G16 : f.Prix3G25 = pPrix3G25 : f.Longeur3G25 = pLongeur3G25
            f.MoOnduleur = pMoOnd : f.MoBatterie = pMoBat : f.MoCoffretBatterie = pMoCofBat
            f.MoCoffretPv = pMoCofPv : f.MoCoffretAc = pMoCofAc : f.MoPoseur = pMoPoseur : f.PourcentageGestionKit = pPourcentageGestionKit
            f.ComplementSav = pCompSav : f.Complement3K5 = pComp3K5 : f.Complement6K = pComp6K : f.Complement9K = pComp9K
            f.Complement12K = pComp12K : f.Complement15K = pComp15K : f.Complement20K = pComp20K : f.Complement28K = pComp28K
            f.ComplementCarport = pCompCarport : f.SurfacePanneau600W = pSurfacePanneau600W : f.SurfacePanneau700W = pSurfacePanneau700W

            ' Annuler ne change rien : les prix ne sont repris que sur OK.
            If f.ShowDialog(Me) <> DialogResult.OK Then Return

            ' This block mirrors the one above property by property. A price added to Form2 needs
            ' a line in both, or its edited value never reaches the form fields.
            pOnd3K5 = f.PrixOnduleur3K5 : pOnd15 = f.PrixOnduleur15 : pOnd10 = f.PrixOnduleur10
            pPan600 = f.PrixPanneauSolaire600W : pPan700 = f.PrixPanneauSolaire700W
            pBat5K = f.PrixBatterie5K : pBat10K = f.PrixBatterie10K : pBat15K = f.PrixBatterie15K
            pCofPv1E1S = f.PrixCoffretPv1E1S : pCofPv2E2S = f.PrixCoffretPv2E2S
            pCofBat2E1S = f.PrixCoffretBatterie2E1S : pCofBat4E3S = f.PrixCoffretBatterie4E3S : pCofAc = f.PrixCoffretAc
            pOnd3K5SAV = f.PrixOnduleur3K5SAV : pOnd10SAV = f.PrixOnduleur10SAV : pOnd15SAV = f.PrixOnduleur15SAV
            pPan600SAV = f.PrixPanneauSolaire600WSAV : pPan700SAV = f.PrixPanneauSolaire700WSAV
            pBat5KSAV = f.PrixBatterie5KSAV : pBat10KSAV = f.PrixBatterie10KSAV : pBat15KSAV = f.PrixBatterie15KSAV
            pCofPv1E1SSAV = f.PrixCoffretPv1E1SSAV : pCofPv2E2SSAV = f.PrixCoffretPv2E2SSAV
            pCofBat2E1SSAV = f.PrixCoffretBatterie2E1SSAV : pCofBat4E3SSAV = f.PrixCoffretBatterie4E3SSAV : pCofAcSAV = f.PrixCoffretAcSAV
            pPrix3G16 = f.Prix3G16 : pPrix3G25 = f.Prix3G25 : pLongeur3G25 = f.Longeur3G25
            pMoOnd = f.MoOnduleur : pMoBat = f.MoBatterie : pMoCofBat = f.MoCoffretBatterie
            pMoCofPv = f.MoCoffretPv : pMoCofAc = f.MoCoffretAc : pMoPoseur = f.MoPoseur : pPourcentageGestionKit = f.PourcentageGestionKit
            pCompSav = f.ComplementSav : pComp3K5 = f.Complement3K5 : pComp6K = f.Complement6K : pComp9K = f.Complement9K
            pComp12K = f.Complement12K : pComp15K = f.Complement15K : pComp20K = f.Complement20K : pComp28K = f.Complement28K
            pCompCarport = f.ComplementCarport : pSurfacePanneau600W = f.SurfacePanneau600W : pSurfacePanneau700W = f.SurfacePanneau700W
            ' CalculerTousLesTotaux re-reads the 2x25 length from this text box. Without this
            ' line, the next recalculation would overwrite the new length with the old text.
            TextBoxLongeur3g25.Text = pLongeur3G25.ToString()
        End Using

        ' Reached only after OK, because the Return inside Using skips both the save and the
        ' recalculation.
        EnregistrerConfigurationAuto()
        CalculerTousLesTotaux()
    End Sub

    ' ==========================================================================
    ' 3 - PARAMÈTRE ELECTRIQUE (Form3)
    ' ==========================================================================
    Private Sub boutonOuvrirForm3_Click(sender As Object, e As EventArgs) Handles boutonOuvrirForm3.Click
        Using f As New Form3()
            ' Values travel as text, unit suffixes included, and come back as text. The distance
            ' still feeds the cable price through LireNombrePDF, which strips anything that is not
            ' numeric.
            f.SurfaceToiture = TextBoxSurfaceToiture.Text
            f.CompteurType = LabelDisjoncteurMonoTriphase.Text
            f.Amperage = LabelAmperageDisjoncteur.Text
            f.DistanceEdf = LabelDistanceEdfPhotovoltaique.Text

            If f.ShowDialog(Me) <> DialogResult.OK Then Return

            TextBoxSurfaceToiture.Text = f.SurfaceToiture
            LabelDisjoncteurMonoTriphase.Text = f.CompteurType
            LabelAmperageDisjoncteur.Text = f.Amperage
            LabelDistanceEdfPhotovoltaique.Text = f.DistanceEdf
        End Using

        EnregistrerConfigurationAuto()
        ' Recalculated because the EDF distance sets the 3G16 cable cost.
        CalculerTousLesTotaux()
    End Sub

    ' ==========================================================================
    ' SETTING ELECTRICITÉ (Form4, bouton caché) : tarifs de main d'œuvre et câbles
    ' ==========================================================================
    Private Sub BoutonOuvrirForm4_Click(sender As Object, e As EventArgs) Handles BoutonOuvrirForm4.Click
        ' This dialog edits only the electrician labour rates and the two cable prices. The
        ' installer rate and the 2x25 length stay as they are.
        Using f As New Form4()
            f.MoOnduleur = pMoOnd : f.MoBatterie = pMoBat : f.MoCoffretBatterie = pMoCofBat
            f.MoCoffretPv = pMoCofPv : f.MoCoffretAc = pMoCofAc : f.Prix3G16 = pPrix3G16 : f.Prix3G25 = pPrix3G25

            If f.ShowDialog(Me) <> DialogResult.OK Then Return

            pMoOnd = f.MoOnduleur : pMoBat = f.MoBatterie : pMoCofBat = f.MoCoffretBatterie
            pMoCofPv = f.MoCoffretPv : pMoCofAc = f.MoCoffretAc : pPrix3G16 = f.Prix3G16 : pPrix3G25 = f.Prix3G25
        End Using

        EnregistrerConfigurationAuto()
        CalculerTousLesTotaux()
    End Sub

    ' ==========================================================================
    ' OUVRIR LICENCE (Form5, bouton caché) : enregistrement lu par la vérification
    ' ==========================================================================
    Private Sub BoutonOuvrirForm5_Click(sender As Object, e As EventArgs) Handles BoutonOuvrirForm5.Click
        ' The dialog result is ignored, and nothing is saved or recalculated afterwards.
        Using f As New Form5()
            f.ShowDialog(Me)
        End Using
    End Sub

    ' ==========================================================================
    ' RENDEMENT (Form6 : PVGIS, puis Form7 : amortissement)
    ' ==========================================================================
    Private Sub BoutonOuvrirForm6_Click(sender As Object, e As EventArgs) Handles BoutonOuvrirForm6.Click
        Using f As New Form6()
            ' Values are taken once, when the dialog opens. The TTC figure is parsed from the
            ' label, so it reflects the last recalculation.
            f.PuissanceInitialeKW = PuissancePanneauxKWc()
            f.InvestissementTTC = ObtenirDecimal(labelboxTotalTTC.Text)
            f.CapaciteBatterieKWh = CapaciteBatteriesKWh()
            ' Parts are joined with single spaces, so empty fields leave extra spaces in the
            ' address.
            f.AdresseInitiale = TextBoxAdresse.Text & " " & TextBoxCodePostal.Text & " " & TextBoxVille.Text

            ' La surface mesurée sur la carte devient la surface de toiture du devis.
            AddHandler f.SurfaceToitureChoisie, Sub(surfaceM2 As Decimal) TextBoxSurfaceToiture.Text = surfaceM2.ToString("0.00")

            ' Apart from the surface event above, nothing is read back from this dialog.
            f.ShowDialog(Me)
        End Using
    End Sub

    ' ==========================================================================
    ' QUITTER ET FERMETURE
    ' ==========================================================================
    Private Sub BoutonQuitter_Click(sender As Object, e As EventArgs) Handles BoutonQuitter.Click
        ' Lets Form1_FormClosing accept this close instead of treating it as the title-bar cross.
        autoriserFermetureAvecCroix = True
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit appelé depuis une fenêtre de démarrage est reporté à la fin de
        ' Form1_Shown : sous Mono, détruire la fenêtre principale pendant une fenêtre modale
        ' laisse tourner la boucle de messages, et le programme ne se termine jamais.
        If demarrageEnCours AndAlso e.CloseReason = CloseReason.ApplicationExitCall Then
            ' The exit is cancelled while startup dialogs are still open, and every other open
            ' window is closed. Form1_Shown calls Application.Exit again once demarrageEnCours is
            ' False.
            e.Cancel = True
            ' ToArray takes a snapshot, because closing windows changes Application.OpenForms
            ' during the loop.
            For Each fenetre As Form In Application.OpenForms.OfType(Of Form)().ToArray()
                If fenetre IsNot Me Then fenetre.Close()
            Next
            Return
        End If

        ' La croix seule ne ferme pas : il faut passer par "Quitter".
        If e.CloseReason = CloseReason.UserClosing AndAlso Not autoriserFermetureAvecCroix Then
            ' UserClosing covers both the title-bar cross and Alt+F4. Other reasons, such as a
            ' system shutdown, fall through to the save below.
            e.Cancel = True
            MessageBox.Show("Utilisez le bouton ""Quitter"" pour fermer le logiciel.", "Fermeture", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Le devis et les prix sont gardés à côté du programme ; Form1_Load les recharge.
        EnregistrerConfigurationAuto()
    End Sub

#End Region

End Class
