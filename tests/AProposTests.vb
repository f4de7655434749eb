''' <summary>
''' Opens the about window from the main form and closes it through its Fermer button, then checks
''' that the captured text names SOLTENOR and gives a two-part version number.
''' </summary>
Public Class AProposTests

    <Fact>
    Public Sub APropos_AfficheSoltenorEtLaVersion()
        Using f As Form1 = NouveauForm1(), automate As New Automate()
            automate.Quand("À propos de SOLTENOR", Sub(fenetre) Cliquer(Bouton(fenetre, "Fermer")))

            Cliquer(f.BtnAPropos)

            Assert.True(automate.Termine)
            Dim texte As String = automate.Vues(0)
            Assert.Contains("SOLTENOR", texte)
            Assert.Matches("Version \d+\.\d+", texte)
        End Using
    End Sub

End Class
