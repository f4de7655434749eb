' Shows seven tariff amounts in text boxes when the form loads and writes the edited values back
' to the same public properties on save. The properties must hold their values before the form is
' shown, since Form4_Load reads them only once. ParseDec parses each box and records unreadable
' text in saisieIncorrecte, which keeps the form open. The Mono and Tri properties are neither
' shown nor changed here.
Imports System.Globalization
Public Class Form4
    Public Property MoOnduleur As Decimal
    Public Property MoBatterie As Decimal
    Public Property MoCoffretBatterie As Decimal
    Public Property MoCoffretPv As Decimal

    Public Property MoCoffretAc As Decimal
    Public Property Prix3G16 As Decimal
    Public Property Prix3G25 As Decimal

    Public Property Mono15 As Decimal = 15
    Public Property Mono30 As Decimal = 30
    Public Property Mono40 As Decimal = 40
    Public Property Mono45 As Decimal = 45
    Public Property Mono50 As Decimal = 50
    Public Property Mono60 As Decimal = 60

    Public Property Tri10 As Decimal = 10
    Public Property Tri15 As Decimal = 15
    Public Property Tri20 As Decimal = 20
    Public Property Tri25 As Decimal = 25
    Public Property Tri30 As Decimal = 30
    Public Property Tri40 As Decimal = 40
    Public Property Tri50 As Decimal = 50
    Public Property Tri60 As Decimal = 60

    ' Texte d'un champ que ParseDec n'a pas pu lire pendant l'enregistrement
    Private saisieIncorrecte As String

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' "0.00" formats with the current culture, so a French culture shows "27,59"; ParseDec
        ' reads that back by turning the comma into a dot.
        TextBoxMoOnduleur.Text = MoOnduleur.ToString("0.00")
        TextBoxMoBatterie.Text = MoBatterie.ToString("0.00")
        TextBoxMoCoffretBatterie.Text = MoCoffretBatterie.ToString("0.00")
        TextBoxMoCoffretPv.Text = MoCoffretPv.ToString("0.00")
        TextBoxMoCoffretAc.Text = MoCoffretAc.ToString("0.00")
        TextBoxPrix3G16.Text = Prix3G16.ToString("0.00")
        TextBoxPrix3G25.Text = Prix3G25.ToString("0.00")


    End Sub

    Private Sub BoutonEnregistrerTarifs_Click(sender As Object, e As EventArgs) Handles BoutonEnregistrerTarifs.Click
        ' Cleared first so that an error left from an earlier click cannot block a save whose
        ' fields are now valid.
        saisieIncorrecte = Nothing
        ' All seven fields are parsed and assigned even after one fails, so the properties change
        ' before the error appears and the message names only the last bad entry.
        MoOnduleur = ParseDec(TextBoxMoOnduleur.Text)
        MoBatterie = ParseDec(TextBoxMoBatterie.Text)
        MoCoffretBatterie = ParseDec(TextBoxMoCoffretBatterie.Text)
        MoCoffretPv = ParseDec(TextBoxMoCoffretPv.Text)
        MoCoffretAc = ParseDec(TextBoxMoCoffretAc.Text)
        Prix3G16 = ParseDec(TextBoxPrix3G16.Text)
        Prix3G25 = ParseDec(TextBoxPrix3G25.Text)
        If saisieIncorrecte IsNot Nothing Then
            MessageBox.Show("Montant incorrect : « " & saisieIncorrecte & " ».", "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub
    ''----------------------------------------------METHODE---------------------------------------------------
    Private Function ParseDec(t As String) As Decimal
        ' TryParse leaves v at 0 on failure, so unreadable text comes back as 0.
        Dim v As Decimal
        ' Commas become dots so "27,59" and "27.59" both give 27.59; empty or unreadable text
        ' is noted, and BoutonEnregistrerTarifs_Click then refuses to close.
        If Not Decimal.TryParse(t.Replace(",", "."), NumberStyles.Any, CultureInfo.InvariantCulture, v) Then saisieIncorrecte = t
        Return v
    End Function
End Class
