''' <summary>
''' Edits a set of Decimal values (equipment prices, SAV prices, cable prices and length, Mo labour
''' costs, a kit percentage, complements and panel surfaces) held in public properties. A caller
''' sets the properties and shows the form; Form2_Load copies each value into its text box and then
''' locks the cable and Mo group. Double-clicking a locked box opens a masked prompt built in code,
''' and the right entry unlocks the whole group at once. On validation each box is parsed back
''' through ConvertirDecimal, which records unreadable text in saisieIncorrecte, and the form closes
''' with DialogResult.OK only when nothing was recorded.
''' </summary>
Public Class Form2
    ' Mot de passe pour déverrouiller la modification des champs protégés
    Private Const MOT_DE_PASSE_DEVERROUILLAGE As String = "durex"
    ' Texte d'un champ que ConvertirDecimal n'a pas pu lire pendant la validation
    Private saisieIncorrecte As String

    ''' <summary>
    ''' These properties are the only channel to the caller. They are read by Form2_Load and written
    ''' by btnValider_Click, so they must be set before the form is loaded.
    ''' </summary>
    Public Property PrixOnduleur3K5 As Decimal
    Public Property PrixOnduleur15 As Decimal
    Public Property PrixOnduleur10 As Decimal
    Public Property PrixPanneauSolaire600W As Decimal
    Public Property PrixPanneauSolaire700W As Decimal
    Public Property PrixBatterie5K As Decimal
    Public Property PrixBatterie10K As Decimal
    Public Property PrixBatterie15K As Decimal
    Public Property PrixCoffretPv1E1S As Decimal
    Public Property PrixCoffretPv2E2S As Decimal
    Public Property PrixCoffretBatterie2E1S As Decimal
    Public Property PrixCoffretBatterie4E3S As Decimal
    Public Property PrixCoffretAc As Decimal
    Public Property PrixOnduleur3K5SAV As Decimal
    Public Property PrixOnduleur10SAV As Decimal
    Public Property PrixOnduleur15SAV As Decimal
    Public Property PrixPanneauSolaire600WSAV As Decimal
    Public Property PrixPanneauSolaire700WSAV As Decimal
    Public Property PrixBatterie5KSAV As Decimal
    Public Property PrixBatterie10KSAV As Decimal
    Public Property PrixBatterie15KSAV As Decimal
    Public Property PrixCoffretPv1E1SSAV As Decimal
    Public Property PrixCoffretPv2E2SSAV As Decimal
    Public Property PrixCoffretBatterie2E1SSAV As Decimal
    Public Property PrixCoffretBatterie4E3SSAV As Decimal
    Public Property PrixCoffretAcSAV As Decimal
    Public Property Prix3G16 As Decimal
    Public Property Prix3G25 As Decimal
    Public Property Longeur3G25 As Decimal
    Public Property MoOnduleur As Decimal
    Public Property MoBatterie As Decimal
    Public Property MoCoffretBatterie As Decimal
    Public Property MoCoffretPv As Decimal
    Public Property MoCoffretAc As Decimal
    Public Property MoPoseur As Decimal
    Public Property PourcentageGestionKit As Decimal
    Public Property ComplementSav As Decimal
    Public Property Complement3K5 As Decimal
    Public Property Complement6K As Decimal
    Public Property Complement9K As Decimal
    Public Property Complement12K As Decimal
    Public Property Complement15K As Decimal
    Public Property Complement20K As Decimal
    Public Property Complement28K As Decimal
    Public Property ComplementCarport As Decimal
    Public Property SurfacePanneau600W As Decimal
    Public Property SurfacePanneau700W As Decimal

    ''' <summary>
    ''' ToString uses the current culture, so in a French culture 12.5 is shown as "12,5".
    ''' ConvertirDecimal turns the comma back into a point, so the value survives an unchanged round
    ''' trip.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        textboxPrixOnduleur3K5.Text = PrixOnduleur3K5.ToString
        TextBoxPrixOnduleur15.Text = PrixOnduleur15.ToString
        TextBoxPrixOnduleur10.Text = PrixOnduleur10.ToString
        textboxPrixPanneauSolaire600W.Text = PrixPanneauSolaire600W.ToString
        textboxPrixPanneauSolaire700W.Text = PrixPanneauSolaire700W.ToString
        textboxPrixBatterie5K.Text = PrixBatterie5K.ToString
        textboxPrixBatterie10K.Text = PrixBatterie10K.ToString
        textboxPrixBatterie15K.Text = PrixBatterie15K.ToString
        textboxPrixCoffretPv1E1S.Text = PrixCoffretPv1E1S.ToString
        textboxPrixCoffretPv2E2S.Text = PrixCoffretPv2E2S.ToString
        textboxPrixCoffretBatterie2E1S.Text = PrixCoffretBatterie2E1S.ToString
        textboxPrixCoffretBatterie4E3S.Text = PrixCoffretBatterie4E3S.ToString
        textboxPrixCoffretAc.Text = PrixCoffretAc.ToString

        textboxPrixOnduleur3K5SAV.Text = PrixOnduleur3K5SAV.ToString
        TextBoxPrixOnduleur10SAV.Text = PrixOnduleur10SAV.ToString
        TextBoxPrixOnduleur15SAV.Text = PrixOnduleur15SAV.ToString
        textboxPrixPanneauSolaire600WSAV.Text = PrixPanneauSolaire600WSAV.ToString
        textboxPrixPanneauSolaire700WSAV.Text = PrixPanneauSolaire700WSAV.ToString
        textboxPrixBatterie5KSAV.Text = PrixBatterie5KSAV.ToString
        textboxPrixBatterie10KSAV.Text = PrixBatterie10KSAV.ToString
        textboxPrixBatterie15KSAV.Text = PrixBatterie15KSAV.ToString
        textboxPrixCoffretPv1E1SSAV.Text = PrixCoffretPv1E1SSAV.ToString
        textboxPrixCoffretPv2E2SSAV.Text = PrixCoffretPv2E2SSAV.ToString
        textboxPrixCoffretBatterie2E1SSAV.Text = PrixCoffretBatterie2E1SSAV.ToString
        textboxPrixCoffretBatterie4E3SSAV.Text = PrixCoffretBatterie4E3SSAV.ToString
        textboxPrixCoffretAcSAV.Text = PrixCoffretAcSAV.ToString

        TextBoxPrix3G16.Text = Prix3G16.ToString
        TextBoxPrix3G25.Text = Prix3G25.ToString
        TextBoxLongeur3G25.Text = Longeur3G25.ToString
        TextBoxMoOnduleur.Text = MoOnduleur.ToString
        TextBoxMoBatterie.Text = MoBatterie.ToString
        TextBoxMoCoffretBatterie.Text = MoCoffretBatterie.ToString
        TextBoxMoCoffretPv.Text = MoCoffretPv.ToString
        TextBoxMoCoffretAc.Text = MoCoffretAc.ToString
        TextBoxMoPoseur.Text = MoPoseur.ToString
        TextBoxPourcentageGestionKit.Text = PourcentageGestionKit.ToString

        TextBoxComplementSav.Text = ComplementSav.ToString
        TextBoxComplement3K5.Text = Complement3K5.ToString
        TextBoxComplement6K.Text = Complement6K.ToString
        textBoxComplement9K.Text = Complement9K.ToString
        textBoxComplement12K.Text = Complement12K.ToString
        TextBoxComplement15K.Text = Complement15K.ToString
        TextBoxComplement20K.Text = Complement20K.ToString
        TextBoxComplement28K.Text = Complement28K.ToString
        TextBoxComplementCarport.Text = ComplementCarport.ToString
        TextBoxSurfacePanneau600W.Text = SurfacePanneau600W.ToString
        TextBoxSurfacePanneau700W.Text = SurfacePanneau700W.ToString
        ' The group is locked after the boxes are filled. Assigning Text in code works on a
        ' ReadOnly box, so the order only affects what the user can change.
        VerrouillerChamps()
    End Sub

    ''' <summary>
    ''' Verrouille les champs protégés par un mot de passe
    ''' </summary>
    Private Sub VerrouillerChamps()
        ' Verrouille tous les champs liés à la main d'œuvre et prix MO
        For Each txt As TextBox In {TextBoxPrix3G16, TextBoxPrix3G25, TextBoxLongeur3G25,
                                   TextBoxMoOnduleur, TextBoxMoBatterie, TextBoxMoCoffretBatterie,
                                   TextBoxMoCoffretAc, TextBoxMoCoffretPv}
            ' ReadOnly is used rather than Enabled = False because a disabled box raises no mouse
            ' events, and the unlock relies on DoubleClick. MoPoseur, PourcentageGestionKit and
            ' the other boxes are not in this list and stay editable.
            txt.ReadOnly = True
            txt.BackColor = Color.LightGray
        Next
    End Sub

    ''' <summary>
    ''' Fenêtre de saisie de mot de passe simple
    ''' </summary>
    Private Function PasswordInputBox(prompt As String, title As String) As String
        ' The dialog is built by hand because a plain InputBox cannot mask what is typed.
        Dim form As New Form()
        Dim label As New Label()
        Dim textBox As New TextBox()
        Dim buttonOK As New Button()
        Dim buttonCancel As New Button()

        form.Text = title
        label.Text = prompt
        textBox.PasswordChar = "*"c ' Masquer la saisie

        buttonOK.Text = "OK"
        buttonCancel.Text = "Annuler"
        buttonOK.DialogResult = DialogResult.OK
        buttonCancel.DialogResult = DialogResult.Cancel

        label.SetBounds(9, 20, 372, 13)
        textBox.SetBounds(12, 36, 372, 20)
        buttonOK.SetBounds(228, 72, 75, 23)
        buttonCancel.SetBounds(309, 72, 75, 23)

        label.AutoSize = True
        form.ClientSize = New Size(396, 107)
        form.Controls.AddRange({label, textBox, buttonOK, buttonCancel})
        form.FormBorderStyle = FormBorderStyle.FixedDialog
        form.StartPosition = FormStartPosition.CenterScreen
        form.MinimizeBox = False
        form.MaximizeBox = False
        ' With these settings Enter acts as OK and Esc as Annuler. Closing with the title-bar
        ' button also gives a result other than OK, so the function returns an empty string.
        form.AcceptButton = buttonOK
        form.CancelButton = buttonCancel

        ' The text is read before Dispose on the next line, since the controls go away with the
        ' form.
        Dim saisie As String = If(form.ShowDialog() = DialogResult.OK, textBox.Text, String.Empty)
        form.Dispose()
        Return saisie
    End Function

    ''' <summary>
    ''' Double-clic sur un champ protégé pour saisir le mot de passe et le déverrouiller
    ''' </summary>
    Private Sub ChampsProteges_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxLongeur3G25.DoubleClick,
                                                                             TextBoxMoBatterie.DoubleClick,
                                                                             TextBoxMoCoffretAc.DoubleClick,
                                                                             TextBoxMoCoffretBatterie.DoubleClick,
                                                                             TextBoxMoCoffretPv.DoubleClick,
                                                                             TextBoxMoOnduleur.DoubleClick,
                                                                             TextBoxPrix3G16.DoubleClick,
                                                                             TextBoxPrix3G25.DoubleClick
        ' The same eight boxes must appear here, in the Handles clause, and in VerrouillerChamps.
        ' A box added to only one of these lists would either never lock or never unlock.
        Dim motDePasseSaisi As String = PasswordInputBox("Veuillez saisir le mot de passe pour modifier ces paramètres :", "Déverrouillage de sécurité")

        ' Only an exact match unlocks. An empty result, from Annuler, Esc, closing the window or
        ' OK with nothing typed, falls through both branches and shows no message, so cancelling
        ' is silent.
        If motDePasseSaisi = MOT_DE_PASSE_DEVERROUILLAGE Then
            ' Déverrouiller tous les champs protégés
            For Each txt As TextBox In {TextBoxPrix3G16, TextBoxPrix3G25, TextBoxLongeur3G25,
                                        TextBoxMoOnduleur, TextBoxMoBatterie, TextBoxMoCoffretBatterie,
                                        TextBoxMoCoffretAc, TextBoxMoCoffretPv}
                txt.ReadOnly = False
                txt.BackColor = Color.White
            Next
            ' Nothing in this class locks the group again after this point except
            ' VerrouillerChamps, which only Form2_Load calls.
            MessageBox.Show("Tous les champs protégés sont désormais déverrouillés.", "Succès", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf Not String.IsNullOrEmpty(motDePasseSaisi) Then
            MessageBox.Show("Mot de passe incorrect.", "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 both for blank text and for text that does not parse. Only the second case sets
    ''' saisieIncorrecte, so a blank box is accepted as zero while garbage blocks validation.
    ''' </summary>
    Private Function ConvertirDecimal(ByVal texte As String) As Decimal
        If String.IsNullOrWhiteSpace(texte) Then Return 0
        Dim resultat As Decimal
        ' Remplace la virgule par un point et supprime les espaces
        Dim texteNormalise As String = texte.Replace(",", ".").Replace(" ", "").Trim()
        ' Text that does not parse, such as "1,234.50" with both separators, is noted for
        ' btnValider_Click, which then refuses to close.
        If Not Decimal.TryParse(texteNormalise, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, resultat) Then saisieIncorrecte = texte
        ' When TryParse fails it leaves resultat at 0, so the property receives 0 even though
        ' validation is then refused.
        Return resultat
    End Function

    Private Sub btnValider_Click(sender As Object, e As EventArgs) Handles btnValider.Click
        ' Reset on every click; otherwise a failure from an earlier attempt would keep blocking
        ' the form after the user corrected it.
        saisieIncorrecte = Nothing
        ' Every property is assigned before the check below. After a refused attempt the
        ' properties already hold the new values, with 0 for each unreadable box, and only
        ' DialogResult tells the caller whether to use them.
        PrixOnduleur3K5 = ConvertirDecimal(textboxPrixOnduleur3K5.Text)
        PrixOnduleur15 = ConvertirDecimal(TextBoxPrixOnduleur15.Text)
        PrixOnduleur10 = ConvertirDecimal(TextBoxPrixOnduleur10.Text)
        PrixPanneauSolaire600W = ConvertirDecimal(textboxPrixPanneauSolaire600W.Text)
        PrixPanneauSolaire700W = ConvertirDecimal(textboxPrixPanneauSolaire700W.Text)
        PrixBatterie5K = ConvertirDecimal(textboxPrixBatterie5K.Text)
        PrixBatterie10K = ConvertirDecimal(textboxPrixBatterie10K.Text)
        PrixBatterie15K = ConvertirDecimal(textboxPrixBatterie15K.Text)
        PrixCoffretPv1E1S = ConvertirDecimal(textboxPrixCoffretPv1E1S.Text)
        PrixCoffretPv2E2S = ConvertirDecimal(textboxPrixCoffretPv2E2S.Text)
        PrixCoffretBatterie2E1S = ConvertirDecimal(textboxPrixCoffretBatterie2E1S.Text)
        PrixCoffretBatterie4E3S = ConvertirDecimal(textboxPrixCoffretBatterie4E3S.Text)
        PrixCoffretAc = ConvertirDecimal(textboxPrixCoffretAc.Text)

        ' SAV
        PrixOnduleur3K5SAV = ConvertirDecimal(textboxPrixOnduleur3K5SAV.Text)
        PrixOnduleur10SAV = ConvertirDecimal(TextBoxPrixOnduleur10SAV.Text)
        PrixOnduleur15SAV = ConvertirDecimal(TextBoxPrixOnduleur15SAV.Text)
        PrixPanneauSolaire600WSAV = ConvertirDecimal(textboxPrixPanneauSolaire600WSAV.Text)
        PrixPanneauSolaire700WSAV = ConvertirDecimal(textboxPrixPanneauSolaire700WSAV.Text)
        PrixBatterie5KSAV = ConvertirDecimal(textboxPrixBatterie5KSAV.Text)
        PrixBatterie10KSAV = ConvertirDecimal(textboxPrixBatterie10KSAV.Text)
        PrixBatterie15KSAV = ConvertirDecimal(textboxPrixBatterie15KSAV.Text)
        PrixCoffretPv1E1SSAV = ConvertirDecimal(textboxPrixCoffretPv1E1SSAV.Text)
        PrixCoffretPv2E2SSAV = ConvertirDecimal(textboxPrixCoffretPv2E2SSAV.Text)
        PrixCoffretBatterie2E1SSAV = ConvertirDecimal(textboxPrixCoffretBatterie2E1SSAV.Text)
        PrixCoffretBatterie4E3SSAV = ConvertirDecimal(textboxPrixCoffretBatterie4E3SSAV.Text)
        PrixCoffretAcSAV = ConvertirDecimal(textboxPrixCoffretAcSAV.Text)

        Prix3G16 = ConvertirDecimal(TextBoxPrix3G16.Text)
        Prix3G25 = ConvertirDecimal(TextBoxPrix3G25.Text)
        Longeur3G25 = ConvertirDecimal(TextBoxLongeur3G25.Text)
        MoOnduleur = ConvertirDecimal(TextBoxMoOnduleur.Text)
        MoBatterie = ConvertirDecimal(TextBoxMoBatterie.Text)
        MoCoffretBatterie = ConvertirDecimal(TextBoxMoCoffretBatterie.Text)
        MoCoffretPv = ConvertirDecimal(TextBoxMoCoffretPv.Text)
        MoCoffretAc = ConvertirDecimal(TextBoxMoCoffretAc.Text)
        MoPoseur = ConvertirDecimal(TextBoxMoPoseur.Text)
        PourcentageGestionKit = ConvertirDecimal(TextBoxPourcentageGestionKit.Text)

        ComplementSav = ConvertirDecimal(TextBoxComplementSav.Text)
        Complement3K5 = ConvertirDecimal(TextBoxComplement3K5.Text)
        Complement6K = ConvertirDecimal(TextBoxComplement6K.Text)
        Complement9K = ConvertirDecimal(textBoxComplement9K.Text)
        Complement12K = ConvertirDecimal(textBoxComplement12K.Text)
        Complement15K = ConvertirDecimal(TextBoxComplement15K.Text)
        Complement20K = ConvertirDecimal(TextBoxComplement20K.Text)
        Complement28K = ConvertirDecimal(TextBoxComplement28K.Text)
        ComplementCarport = ConvertirDecimal(TextBoxComplementCarport.Text)
        SurfacePanneau600W = ConvertirDecimal(TextBoxSurfacePanneau600W.Text)
        SurfacePanneau700W = ConvertirDecimal(TextBoxSurfacePanneau700W.Text)

        ' If several boxes fail, the message names the one parsed last in the order above, for
        ' example a bad complement box rather than an earlier bad price box.
        If saisieIncorrecte IsNot Nothing Then
            MessageBox.Show("Montant incorrect : « " & saisieIncorrecte & " ».", "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Setting DialogResult is what tells the caller of ShowDialog to read the properties. On
        ' cancel, or after an incorrect amount, the caller does not read them.
        Me.DialogResult = DialogResult.OK

        Me.Close()
    End Sub
    Private Sub btnAnnuler_Click(sender As Object, e As EventArgs) Handles btnAnnuler.Click
        ' No property is written here. After a cancel without a prior Valider attempt, the
        ' properties still hold what the caller set.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Empty. The text of TextBoxPrix3G25 is only read when btnValider_Click runs.
    ''' </summary>
    Private Sub TextBoxPrix3G25_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPrix3G25.TextChanged

    End Sub

    Private Sub Label34_Click(sender As Object, e As EventArgs) Handles Label34.Click

    End Sub
End Class
