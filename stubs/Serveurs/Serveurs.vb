' STAND-IN des serveurs extérieurs du logiciel, pour les essais hors ligne sur cette machine.
' Un seul programme, qui écoute sur 127.0.0.1 au port donné en argument (mono Serveurs.exe 47180) :
'  - /api/v5_3/PVcalc : remplace PVGIS. La production est calculée par un modèle simple de
'    géométrie solaire (rayonnement hors atmosphère, indice de clarté fixe, facteur d'inclinaison
'    et d'orientation) ; la base de rayonnement de PVGIS n'est pas reproduite.
'  - /search : remplace la recherche de lieu Nominatim, sur la petite liste communes.csv.
'  - /quasavio/check_licence.php : remplace le serveur de licence, et refuse toujours.
Imports System.Collections.Specialized
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

Module Serveurs

    Private ReadOnly Json As New JavaScriptSerializer()

    Sub Main(args() As String)
        Dim port As String = If(args.Length > 0, args(0), "47180")
        Dim ecouteur As New HttpListener()
        ecouteur.Prefixes.Add("http://127.0.0.1:" & port & "/")
        ecouteur.Start()
        Console.WriteLine("Serveurs stand-in sur http://127.0.0.1:" & port & "/")

        Do
            Dim contexte As HttpListenerContext = ecouteur.GetContext()
            Try
                Repondre(contexte)
            Catch ex As Exception
                Envoyer(contexte, 500, Json.Serialize(New Dictionary(Of String, Object) From {{"message", ex.Message}}))
            End Try
        Loop
    End Sub

    Private Sub Repondre(contexte As HttpListenerContext)
        Dim requete As HttpListenerRequest = contexte.Request
        Select Case requete.Url.AbsolutePath
            Case "/api/v5_3/PVcalc"
                CalculerPVGIS(contexte, requete.QueryString)
            Case "/search"
                Envoyer(contexte, 200, RechercherLieu(requete.QueryString("q")))
            Case "/quasavio/check_licence.php"
                ' Aucune licence n'est jamais accordée, quoi que la requête contienne.
                Dim maintenant As DateTime = DateTime.Now
                Envoyer(contexte, 200, Json.Serialize(New Dictionary(Of String, Object) From {
                    {"autorise", False},
                    {"message", "Licence refusée : aucune licence active pour cette machine."},
                    {"ip", requete.RemoteEndPoint.Address.ToString()},
                    {"date", maintenant.ToString("dd/MM/yyyy")},
                    {"heure", maintenant.ToString("HH:mm:ss")}}))
            Case Else
                Envoyer(contexte, 404, Json.Serialize(New Dictionary(Of String, Object) From {{"message", "Introuvable : " & requete.Url.AbsolutePath}}))
        End Select
    End Sub

    Private Sub Envoyer(contexte As HttpListenerContext, statut As Integer, corps As String)
        Dim octets As Byte() = Encoding.UTF8.GetBytes(corps)
        contexte.Response.StatusCode = statut
        contexte.Response.ContentType = "application/json; charset=utf-8"
        contexte.Response.ContentLength64 = octets.Length
        contexte.Response.OutputStream.Write(octets, 0, octets.Length)
        contexte.Response.Close()
    End Sub

    ' ==========================================================================
    ' PVGIS : production mensuelle d'un champ photovoltaïque fixe
    ' ==========================================================================
    Private Const IndiceClarte As Double = 0.5      ' part du rayonnement hors atmosphère reçue au sol
    Private Const FractionDiffuse As Double = 0.4   ' part diffuse du rayonnement au sol
    Private Const Albedo As Double = 0.2

    Private Sub CalculerPVGIS(contexte As HttpListenerContext, q As NameValueCollection)
        Dim valeurs As New Dictionary(Of String, Double)
        For Each nom As String In {"lat", "peakpower", "loss", "angle", "aspect"}
            Dim v As Double
            If Not Double.TryParse(q(nom), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then
                Envoyer(contexte, 400, Json.Serialize(New Dictionary(Of String, Object) From {{"message", "Paramètre manquant ou illisible : " & nom}}))
                Return
            End If
            valeurs(nom) = v
        Next

        Dim phi As Double = valeurs("lat") * Math.PI / 180
        Dim beta As Double = valeurs("angle") * Math.PI / 180
        Dim gamma As Double = valeurs("aspect") * Math.PI / 180
        Dim rendement As Double = valeurs("peakpower") * (1 - valeurs("loss") / 100)

        Dim joursMois() As Integer = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
        Dim jourMoyen() As Integer = {17, 47, 75, 105, 135, 162, 198, 228, 258, 288, 318, 344}
        Dim mois As New List(Of Object)
        Dim annuel As Double = 0

        For m As Integer = 0 To 11
            Dim n As Integer = jourMoyen(m)
            Dim delta As Double = 23.45 * Math.PI / 180 * Math.Sin(2 * Math.PI * (284 + n) / 365)
            Dim excentricite As Double = 1 + 0.033 * Math.Cos(2 * Math.PI * n / 365)

            ' Somme sur la journée, par pas de 6 minutes, du cosinus de l'angle d'incidence
            ' sur le plan horizontal et sur le plan des panneaux (azimut 0 = sud, est négatif).
            Dim horizontal As Double = 0, incline As Double = 0
            Const pasHeures As Double = 0.1
            For h As Double = -12 + pasHeures / 2 To 12 Step pasHeures
                Dim omega As Double = 15 * h * Math.PI / 180
                Dim cosZenith As Double = Math.Sin(phi) * Math.Sin(delta) + Math.Cos(phi) * Math.Cos(delta) * Math.Cos(omega)
                If cosZenith <= 0 Then Continue For
                horizontal += cosZenith
                Dim cosIncidence As Double =
                    Math.Sin(delta) * Math.Sin(phi) * Math.Cos(beta) -
                    Math.Sin(delta) * Math.Cos(phi) * Math.Sin(beta) * Math.Cos(gamma) +
                    Math.Cos(delta) * Math.Cos(phi) * Math.Cos(beta) * Math.Cos(omega) +
                    Math.Cos(delta) * Math.Sin(phi) * Math.Sin(beta) * Math.Cos(gamma) * Math.Cos(omega) +
                    Math.Cos(delta) * Math.Sin(beta) * Math.Sin(gamma) * Math.Sin(omega)
                incline += Math.Max(0, cosIncidence)
            Next

            ' kWh/m² par jour : hors atmosphère (1,367 kW/m²), puis au sol, puis sur le plan incliné.
            Dim h0 As Double = 1.367 * excentricite * horizontal * pasHeures
            Dim sol As Double = IndiceClarte * h0
            Dim facteurDirect As Double = If(horizontal > 0, incline / horizontal, 0)
            Dim plan As Double = sol * ((1 - FractionDiffuse) * facteurDirect +
                                        FractionDiffuse * (1 + Math.Cos(beta)) / 2 +
                                        Albedo * (1 - Math.Cos(beta)) / 2)

            Dim eMois As Double = Math.Round(plan * joursMois(m) * rendement, 2)
            annuel += eMois
            mois.Add(New Dictionary(Of String, Object) From {{"month", m + 1}, {"E_m", eMois}})
        Next

        Dim reponse As New Dictionary(Of String, Object) From {
            {"outputs", New Dictionary(Of String, Object) From {
                {"monthly", New Dictionary(Of String, Object) From {{"fixed", mois}}},
                {"totals", New Dictionary(Of String, Object) From {
                    {"fixed", New Dictionary(Of String, Object) From {{"E_y", Math.Round(annuel, 2)}}}}}}}}
        Envoyer(contexte, 200, Json.Serialize(reponse))
    End Sub

    ' ==========================================================================
    ' RECHERCHE DE LIEU : nom de commune ou code postal, sans casse ni accents
    ' ==========================================================================
    Private Function RechercherLieu(recherche As String) As String
        Dim texte As String = " " & Normaliser(recherche) & " "
        Dim lignes() As String = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "communes.csv"), Encoding.UTF8)
        Dim trouvee() As String = Nothing

        For Each ligne As String In lignes.Skip(1)
            Dim c() As String = ligne.Split(";"c)
            If c.Length < 4 Then Continue For
            ' Le code postal l'emporte sur le nom.
            If texte.Contains(" " & c(1) & " ") Then
                trouvee = c
                Exit For
            End If
            If trouvee Is Nothing AndAlso texte.Contains(" " & Normaliser(c(0)) & " ") Then trouvee = c
        Next

        Dim resultats As New List(Of Object)
        If trouvee IsNot Nothing Then
            resultats.Add(New Dictionary(Of String, Object) From {
                {"lat", trouvee(2)}, {"lon", trouvee(3)},
                {"display_name", trouvee(0) & ", " & trouvee(1) & ", France"}})
        End If
        Return Json.Serialize(resultats)
    End Function

    Private Function Normaliser(texte As String) As String
        Dim sb As New StringBuilder()
        For Each ch As Char In If(texte, "").Normalize(NormalizationForm.FormD)
            If CharUnicodeInfo.GetUnicodeCategory(ch) = UnicodeCategory.NonSpacingMark Then Continue For
            sb.Append(If(Char.IsLetterOrDigit(ch), Char.ToLowerInvariant(ch), " "c))
        Next
        Return String.Join(" ", sb.ToString().Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function

End Module
