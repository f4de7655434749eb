' Lets the user pick a site, either by typing an address that is geocoded with Nominatim or by
' clicking an embedded Leaflet map, then queries PVGIS for the annual and monthly yield of a panel
' setup and forwards the figures to Form7. Coordinates always travel through TxtLatitude and
' TxtLongitude: the search, a map click and a marker drag write them as invariant decimal text,
' and the PVGIS handler parses them back. The map page runs inside WebView2 and reports to the
' form by posting either "lat;lng" or "SURFACE|area" strings, which Carte_MessageRecu dispatches.
' Load must finish initialising the map before the automatic address search runs, and a successful
' PVGIS calculation must set ProductionAnnuelleKWh before Form7 can be opened.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Net.Http
Imports System.Text
Imports System.Threading.Tasks
Imports System.Web.Script.Serialization
Imports Microsoft.Web.WebView2.Core

Public Class Form6

#Region "Propriétés"

    ' Données reçues à l'ouverture
    Public Property PuissanceInitialeKW As Decimal = 0D
    ''' <summary>
    ''' Overwritten by every successful PVGIS analysis; BtnOuvrirForm7 refuses to open Form7 while
    ''' it is zero or less.
    ''' </summary>
    Public Property ProductionAnnuelleKWh As Decimal = 0D
    ''' <summary>
    ''' Not read by this form's own logic; passed to Form7 as InvestissementInitialTTC.
    ''' </summary>
    Public Property InvestissementTTC As Decimal = 0D
    ''' <summary>
    ''' Only forwarded to Form7.
    ''' </summary>
    Public Property CapaciteBatterieKWh As Decimal = 0D
    ''' <summary>
    ''' Trimmed into the search box on load; a non-blank value triggers one automatic search once
    ''' the map is ready.
    ''' </summary>
    Public Property AdresseInitiale As String = ""
    ''' <summary>
    ''' Set from the map's roof measurement, rounded to two decimals, and then sent through
    ''' SurfaceToitureChoisie.
    ''' </summary>
    Public Property SurfaceToitureMesureeM2 As Decimal = 0D

    ' Données calculées par Form6 à transmettre à Form7
    Public Property PuissancePVGISReferenceKW As Decimal = 0D
    ''' <summary>
    ''' Index 0 is January. AnalyserResultatPVGIS replaces the array with a new one each time, so a
    ''' month absent from the response stays at zero.
    ''' </summary>
    Public Property ProductionsMensuellesKWh As Decimal() = New Decimal(11) {}

    ''' <summary>
    ''' Raised once for each valid "SURFACE|" message, carrying the rounded area; the form stays
    ''' open afterwards.
    ''' </summary>
    Public Event SurfaceToitureChoisie(surfaceM2 As Decimal)
#End Region

#Region "Variables privées"

    ''' <summary>
    ''' One client serves both the place search and PVGIS; Load sets its User-Agent header before
    ''' any request is made.
    ''' </summary>
    Private ReadOnly ClientHttp As New HttpClient()

#End Region

#Region "Classe temporaire adresse"

    ''' <summary>
    ''' Holds the first geocoding hit only; NomComplet stays empty when the response has no
    ''' display_name.
    ''' </summary>
    Private Class LieuGeographique
        Public Latitude As Double
        Public Longitude As Double
        Public NomComplet As String
    End Class

#End Region

#Region "Chargement"

    ''' <summary>
    ''' Configures every input before awaiting the map, then launches the search for
    ''' AdresseInitiale. The search comes last so that CentrerCarteAsync finds CoreWebView2 created
    ''' and the page's map object defined.
    ''' </summary>
    Private Async Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Calcul photovoltaïque PVGIS"

        CreerPanneauAttente()

        ClientHttp.DefaultRequestHeaders.UserAgent.Clear()
        ClientHttp.DefaultRequestHeaders.UserAgent.ParseAdd("photovoltaiqueV2/1.0")

        TxtRechercheLieu.Text = AdresseInitiale.Trim()
        TxtLatitude.Text = ""
        TxtLongitude.Text = ""

        ' Minimum and Maximum are set before Value because NumericUpDown throws when Value falls
        ' outside its range.
        NudPuissance.Minimum = 0.1D
        NudPuissance.Maximum = 1000D
        NudPuissance.DecimalPlaces = 2
        NudPuissance.Increment = 0.5D

        ' Example: the default PuissanceInitialeKW of 0 fails this check and the control starts at
        ' 6 kWc.
        If PuissanceInitialeKW >= NudPuissance.Minimum AndAlso PuissanceInitialeKW <= NudPuissance.Maximum Then
            NudPuissance.Value = PuissanceInitialeKW
        Else
            NudPuissance.Value = 6D
        End If

        NudInclinaison.Minimum = 0D
        NudInclinaison.Maximum = 90D
        NudInclinaison.DecimalPlaces = 0
        NudInclinaison.Increment = 1D
        NudInclinaison.Value = 30D

        ' Uses the PVGIS aspect convention that is sent in the URL: 0 is south, negative angles
        ' are east, positive angles are west.
        NudOrientation.Minimum = -180D
        NudOrientation.Maximum = 180D
        NudOrientation.DecimalPlaces = 0
        NudOrientation.Increment = 5D
        NudOrientation.Value = 0D
        ' Assigning the value a control already holds raises no ValueChanged, so the label and
        ' compass are refreshed explicitly here.
        LblOrientationTexte.Text = OrientationEnTexte(Convert.ToDouble(NudOrientation.Value))
        PnlMireOrientation.Invalidate()

        NudPertes.Minimum = 0D
        NudPertes.Maximum = 100D
        NudPertes.DecimalPlaces = 1
        NudPertes.Increment = 0.5D
        ' Losses are a percentage and are passed to PVGIS as the loss parameter.
        NudPertes.Value = 14D

        TxtResultatsMensuels.Multiline = True
        TxtResultatsMensuels.ScrollBars = ScrollBars.Vertical

        LblAdresseTrouvee.Text = "Aucun lieu sélectionné."
        LblProductionAnnuelle.Text = ""
        LblProductivite.Text = ""
        LblEtat.Text = "Recherchez une ville ou cliquez sur la carte."

        ' Awaited so that the page has finished loading before any script is run against it.
        Await InitialiserCarteAsync()

        If Not String.IsNullOrWhiteSpace(TxtRechercheLieu.Text) Then
            BtnRechercherLieu.PerformClick()
        End If
    End Sub

#End Region

#Region "Mire orientation"

    ''' <summary>
    ''' Maps an aspect angle to one of sixteen 22.5° compass sectors, each centred on its direction.
    ''' Example: -45 gives SUD-EST and 100 gives OUEST. A boundary value goes to the sector nearer
    ''' south, so -11.25 gives SUD and 33.75 gives SUD-SUD-OUEST.
    ''' </summary>
    Private Function OrientationEnTexte(angle As Double) As String
        If angle >= -11.25 AndAlso angle <= 11.25 Then Return "SUD"
        If angle > -33.75 AndAlso angle < -11.25 Then Return "SUD-SUD-EST"
        If angle >= -56.25 AndAlso angle <= -33.75 Then Return "SUD-EST"
        If angle >= -78.75 AndAlso angle < -56.25 Then Return "EST-SUD-EST"
        If angle >= -101.25 AndAlso angle < -78.75 Then Return "EST"
        If angle >= -123.75 AndAlso angle < -101.25 Then Return "EST-NORD-EST"
        If angle >= -146.25 AndAlso angle < -123.75 Then Return "NORD-EST"
        If angle >= -168.75 AndAlso angle < -146.25 Then Return "NORD-NORD-EST"
        ' North straddles ±180, so it is the only sector tested with OrElse; both 180 and -180
        ' give NORD.
        If angle > 168.75 OrElse angle < -168.75 Then Return "NORD"
        If angle > 146.25 AndAlso angle <= 168.75 Then Return "NORD-NORD-OUEST"
        If angle > 123.75 AndAlso angle <= 146.25 Then Return "NORD-OUEST"
        If angle > 101.25 AndAlso angle <= 123.75 Then Return "OUEST-NORD-OUEST"
        If angle > 78.75 AndAlso angle <= 101.25 Then Return "OUEST"
        If angle > 56.25 AndAlso angle <= 78.75 Then Return "OUEST-SUD-OUEST"
        If angle > 33.75 AndAlso angle <= 56.25 Then Return "SUD-OUEST"
        If angle > 11.25 AndAlso angle <= 33.75 Then Return "SUD-SUD-OUEST"
        ' Reached only by a value that no sector covers, such as NaN.
        Return ""
    End Function

    Private Sub NudOrientation_ValueChanged(sender As Object, e As EventArgs) Handles NudOrientation.ValueChanged
        LblOrientationTexte.Text = OrientationEnTexte(Convert.ToDouble(NudOrientation.Value))
        ' Guards against the event arriving while the panel field is still Nothing.
        If PnlMireOrientation IsNot Nothing Then
            PnlMireOrientation.Invalidate()
        End If
    End Sub

    Private Sub PnlMireOrientation_Paint(sender As Object, e As PaintEventArgs) Handles PnlMireOrientation.Paint
        Dim g = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias

        Dim margin As Integer = 28
        ' Example: a 200×180 panel gives min(200,180) − 56 = 124, and the circle is placed at left
        ' (200−124)\2 = 38, top 28.
        Dim diameter As Integer = Math.Min(PnlMireOrientation.ClientSize.Width, PnlMireOrientation.ClientSize.Height) - (margin * 2)
        Dim rect As New Rectangle(
            (PnlMireOrientation.ClientSize.Width - diameter) \ 2,
            (PnlMireOrientation.ClientSize.Height - diameter) \ 2,
            diameter,
            diameter
        )

        Dim cx As Single = rect.Left + rect.Width / 2.0F
        Dim cy As Single = rect.Top + rect.Height / 2.0F
        Dim radius As Single = rect.Width / 2.0F

        Using p As New Pen(Color.Silver, 1.0F)
            g.DrawLine(p, cx, rect.Top, cx, rect.Bottom)
            g.DrawLine(p, rect.Left, cy, rect.Right, cy)
        End Using

        Using p As New Pen(Color.Black, 2.0F)
            g.DrawEllipse(p, rect)
        End Using

        Using f As New Font(Font.FontFamily, 9, FontStyle.Bold)
            ' The letters are positioned against the panel edges, not the circle, so the 28-pixel
            ' margin is what leaves room for them; O stands for Ouest.
            g.DrawString("N", f, Brushes.Black, cx - 6, 4)
            g.DrawString("E", f, Brushes.Black, PnlMireOrientation.Width - 19, cy - 8)
            g.DrawString("S", f, Brushes.Black, cx - 6, PnlMireOrientation.Height - 22)
            g.DrawString("O", f, Brushes.Black, 5, cy - 8)
        End Using

        Dim angleDouble As Double = Convert.ToDouble(NudOrientation.Value)
        ' Adds 90° so that the GDI angle matches the compass, with y growing downward. Trace:
        ' aspect 0 gives 90°, so cos 0 and sin 1 put the tip below the centre, toward S. Aspect
        ' -90 gives 0°, pointing right toward E. Aspect 90 gives 180°, pointing left toward O.
        Dim radians As Double = (90.0 + angleDouble) * Math.PI / 180.0
        ' Shortened by 15 pixels so that the arrowhead stays inside the circle.
        Dim r As Single = radius - 15.0F
        Dim px As Single = cx + CSng(Math.Cos(radians) * r)
        Dim py As Single = cy + CSng(Math.Sin(radians) * r)

        Using p As New Pen(Color.Crimson, 4.0F)
            p.EndCap = LineCap.ArrowAnchor
            g.DrawLine(p, cx, cy, px, py)
        End Using

        g.FillEllipse(Brushes.Crimson, cx - 4, cy - 4, 8, 8)

        ' The caption repeats the sector and the angle rounded to whole degrees under the compass.
        Dim etiquette As String = OrientationEnTexte(angleDouble) & "  (" & angleDouble.ToString("0") & "°)"
        Dim taille = g.MeasureString(etiquette, Font)
        g.DrawString(etiquette, Font, Brushes.Black, (PnlMireOrientation.Width - taille.Width) / 2.0F, PnlMireOrientation.Height - 20)
    End Sub

#End Region

#Region "Carte interactive"

    ''' <summary>
    ''' Creates the WebView2 core, wires the message handler, loads a self-contained Leaflet page
    ''' and waits for its navigation to complete. Any failure is shown once, and the form carries on
    ''' without a working map.
    ''' </summary>
    Private Async Function InitialiserCarteAsync() As Task
        Try
            ' CoreWebView2 is Nothing until this completes, so nothing below may touch it earlier.
            Await WebViewCarte.EnsureCoreWebView2Async(Nothing)

            ' Attached before navigation so that no message posted by the page can arrive
            ' unhandled.
            AddHandler WebViewCarte.CoreWebView2.WebMessageReceived, AddressOf Carte_MessageRecu

            Dim html As New StringBuilder()
            html.AppendLine("<!DOCTYPE html>")
            html.AppendLine("<html>")
            html.AppendLine("<head>")
            html.AppendLine("<meta charset='utf-8'>")
            html.AppendLine("<meta name='viewport' content='width=device-width, initial-scale=1.0'>")
            html.AppendLine("<link rel='stylesheet' href='https://unpkg.com/leaflet@1.9.4/dist/leaflet.css'>")
            html.AppendLine("<script src='https://unpkg.com/leaflet@1.9.4/dist/leaflet.js'></script>")
            html.AppendLine("<style>")
            html.AppendLine("html,body{height:100%;margin:0;padding:0;}")
            html.AppendLine("#map{width:100%;height:100%;}")
            html.AppendLine("#outilsMesure{position:absolute;z-index:1000;top:10px;left:50px;background:white;padding:8px;border-radius:4px;box-shadow:0 1px 5px #777;font-family:Arial;font-size:13px;}")
            html.AppendLine("#outilsMesure button{margin:2px;padding:5px 8px;cursor:pointer;}")
            html.AppendLine("#surfaceMesuree{display:block;padding-top:4px;font-weight:bold;color:#174d17;}")
            html.AppendLine("</style>")
            html.AppendLine("</head>")
            html.AppendLine("<body>")
            html.AppendLine("<div id='map'></div>")
            html.AppendLine("<div id='outilsMesure'>")
            html.AppendLine("<button onclick='demarrerMesure()'>Mesurer la toiture</button>")
            html.AppendLine("<button onclick='annulerMesure()'>Effacer</button>")
            html.AppendLine("<button onclick='utiliserSurface()'>Utiliser dans le devis</button>")
            html.AppendLine("<span id='surfaceMesuree'>Cliquez sur « Mesurer la toiture ».</span>")
            html.AppendLine("</div>")
            html.AppendLine("<script>")
            ' Opens on France at zoom 6. The mesureActive flag decides whether a map click adds a
            ' roof corner or places the location marker.
            html.AppendLine("var map=L.map('map').setView([46.6,2.5],6);")
            html.AppendLine("var plan=L.tileLayer('https://tile.openstreetmap.org/{z}/{x}/{y}.png',{maxZoom:19,attribution:'&copy; OpenStreetMap contributors'});")
            ' The satellite layer is the one added to the map, so it shows by default; the layer
            ' control switches to the street plan.
            html.AppendLine("var satellite=L.tileLayer('https://server.arcgisonline.com/ArcGIS/rest/services/World_Imagery/MapServer/tile/{z}/{y}/{x}',{maxZoom:19,attribution:'Tiles &copy; Esri'}).addTo(map);")
            html.AppendLine("L.control.layers({'Vue satellite':satellite,'Plan':plan}).addTo(map);")
            html.AppendLine("var marker=null;")
            html.AppendLine("var mesureActive=false;")
            html.AppendLine("var sommetsToiture=[];")
            html.AppendLine("var traceToiture=null;")
            html.AppendLine("var polygoneToiture=null;")
            ' Approximates a polygon's area on a sphere with the WGS84 equatorial radius, as |R²/2
            ' × Σ (λ2−λ1)(2 + sin φ1 + sin φ2)|. The modulo index closes the ring back to the
            ' first corner. Math.abs makes clockwise and counter-clockwise drawing give the same
            ' area. Fewer than three corners give 0.
            html.AppendLine("function surfaceGeodesique(points){")
            html.AppendLine("if(points.length<3)return 0;")
            html.AppendLine("var rayonTerre=6378137;")
            html.AppendLine("var somme=0;")
            html.AppendLine("for(var i=0;i<points.length;i++){")
            html.AppendLine("var p1=points[i];")
            html.AppendLine("var p2=points[(i+1)%points.length];")
            html.AppendLine("var lat1=p1.lat*Math.PI/180;")
            html.AppendLine("var lat2=p2.lat*Math.PI/180;")
            html.AppendLine("var lon1=p1.lng*Math.PI/180;")
            html.AppendLine("var lon2=p2.lng*Math.PI/180;")
            html.AppendLine("somme+=(lon2-lon1)*(2+Math.sin(lat1)+Math.sin(lat2));")
            html.AppendLine("}")
            html.AppendLine("return Math.abs(somme*rayonTerre*rayonTerre/2);")
            html.AppendLine("}")
            ' Redraws from scratch after each corner: an outline from the first point, a filled
            ' polygon from the third point, and a label with the current count or area.
            html.AppendLine("function afficherMesure(){")
            html.AppendLine("if(traceToiture)map.removeLayer(traceToiture);")
            html.AppendLine("if(polygoneToiture)map.removeLayer(polygoneToiture);")
            html.AppendLine("if(sommetsToiture.length>0)traceToiture=L.polyline(sommetsToiture,{color:'#e67e22',weight:3}).addTo(map);")
            html.AppendLine("if(sommetsToiture.length>=3)polygoneToiture=L.polygon(sommetsToiture,{color:'#e67e22',fillColor:'#f1c40f',fillOpacity:0.35}).addTo(map);")
            html.AppendLine("var surface=surfaceGeodesique(sommetsToiture);")
            html.AppendLine("document.getElementById('surfaceMesuree').innerText=sommetsToiture.length<3?'Cliquez sur les coins du toit ('+sommetsToiture.length+'/3 minimum).':'Surface mesurée : '+surface.toFixed(1)+' m²';")
            html.AppendLine("}")
            ' Enters measuring mode and discards earlier corners. mesureActive is set before
            ' annulerMesure so that the reset label shows the aiming hint.
            html.AppendLine("function demarrerMesure(){")
            html.AppendLine("mesureActive=true;")
            html.AppendLine("map.getContainer().style.cursor='crosshair';")
            html.AppendLine("annulerMesure();")
            html.AppendLine("document.getElementById('surfaceMesuree').innerText='Visez chaque coin du toit avec le réticule.';")
            html.AppendLine("}")
            html.AppendLine("function annulerMesure(){")
            html.AppendLine("sommetsToiture=[];")
            html.AppendLine("if(traceToiture){map.removeLayer(traceToiture);traceToiture=null;}")
            html.AppendLine("if(polygoneToiture){map.removeLayer(polygoneToiture);polygoneToiture=null;}")
            html.AppendLine("document.getElementById('surfaceMesuree').innerText=mesureActive?'Visez chaque coin du toit avec le réticule.':'Cliquez sur « Mesurer la toiture ».';")
            html.AppendLine("}")
            ' Refuses an area of zero, otherwise leaves measuring mode so the next click places a
            ' marker again. The drawn corners stay visible, and the area is posted with two
            ' decimals behind the "SURFACE|" prefix.
            html.AppendLine("function utiliserSurface(){")
            html.AppendLine("var surface=surfaceGeodesique(sommetsToiture);")
            html.AppendLine("if(surface<=0){alert('Mesurez d’abord la toiture avec au moins trois points.');return;}")
            html.AppendLine("mesureActive=false;")
            html.AppendLine("map.getContainer().style.cursor='';")
            html.AppendLine("window.chrome.webview.postMessage('SURFACE|'+surface.toFixed(2));")
            html.AppendLine("}")
            ' In measuring mode a click only records a corner. Otherwise it replaces the marker
            ' and posts "lat;lng" with six decimals, both immediately and after each later drag of
            ' that marker.
            html.AppendLine("map.on('click',function(e){")
            html.AppendLine("if(mesureActive){")
            html.AppendLine("sommetsToiture.push(e.latlng);")
            html.AppendLine("afficherMesure();")
            html.AppendLine("return;")
            html.AppendLine("}")
            html.AppendLine("if(marker){")
            html.AppendLine("map.removeLayer(marker);")
            html.AppendLine("}")
            html.AppendLine("marker=L.marker(e.latlng,{draggable:true}).addTo(map);")
            html.AppendLine("marker.bindPopup('Latitude : '+e.latlng.lat.toFixed(6)+'<br>Longitude : '+e.latlng.lng.toFixed(6)).openPopup();")
            html.AppendLine("marker.on('dragend',function(event){")
            html.AppendLine("var p=event.target.getLatLng();")
            html.AppendLine("window.chrome.webview.postMessage(p.lat.toFixed(6)+';'+p.lng.toFixed(6));")
            html.AppendLine("});")
            html.AppendLine("window.chrome.webview.postMessage(e.latlng.lat.toFixed(6)+';'+e.latlng.lng.toFixed(6));")
            html.AppendLine("});")
            html.AppendLine("</script>")
            html.AppendLine("</body>")
            html.AppendLine("</html>")

            ' Turns the NavigationCompleted event into an awaitable task. The handler removes
            ' itself so that a later navigation cannot complete this task again, and TrySetResult
            ' tolerates a second call.
            Dim navigationTerminee As New TaskCompletionSource(Of Boolean)()
            Dim gestionnaire As EventHandler(Of CoreWebView2NavigationCompletedEventArgs) = Nothing
            gestionnaire = Sub(expediteur As Object, args As CoreWebView2NavigationCompletedEventArgs)
                               RemoveHandler WebViewCarte.NavigationCompleted, gestionnaire
                               navigationTerminee.TrySetResult(args.IsSuccess)
                           End Sub
            AddHandler WebViewCarte.NavigationCompleted, gestionnaire

            ' The page comes from a string, but Leaflet and the map tiles are still fetched over
            ' the network when it renders.
            WebViewCarte.NavigateToString(html.ToString())

            ' After this await, scripts such as those sent by CentrerCarteAsync can rely on map
            ' and marker being defined.
            Await navigationTerminee.Task

        Catch ex As Exception
            MessageBox.Show("Impossible d'initialiser la carte." & Environment.NewLine & Environment.NewLine & ex.Message, "Carte", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Recentres the map at zoom 19 on a searched place and replaces the marker. It returns quietly
    ''' when the map never initialised, and it ignores script errors, because the text boxes already
    ''' hold the coordinates.
    ''' </summary>
    Private Async Function CentrerCarteAsync(latitude As Double, longitude As Double) As Task
        Try
            If WebViewCarte.CoreWebView2 Is Nothing Then Return

            ' Invariant culture keeps a dot as the decimal separator. Under fr-FR, 48.85 would
            ' become "48,85" and turn the JavaScript array literal into extra elements.
            Dim lat As String = latitude.ToString(CultureInfo.InvariantCulture)
            Dim lon As String = longitude.ToString(CultureInfo.InvariantCulture)

            Dim script As New StringBuilder()
            script.Append("map.setView([")
            script.Append(lat)
            script.Append(",")
            script.Append(lon)
            script.Append("],19);")
            ' The dragend handler is attached again because it belongs to the marker object, which
            ' is recreated here. Creating this marker posts nothing; only a later drag reports a
            ' position.
            script.Append("if(marker){map.removeLayer(marker);}")
            script.Append("marker=L.marker([")
            script.Append(lat)
            script.Append(",")
            script.Append(lon)
            script.Append("],{draggable:true}).addTo(map);")
            script.Append("marker.bindPopup('Lieu sélectionné').openPopup();")
            script.Append("marker.on('dragend',function(event){")
            script.Append("var p=event.target.getLatLng();")
            script.Append("window.chrome.webview.postMessage(p.lat.toFixed(6)+';'+p.lng.toFixed(6));")
            script.Append("});")

            Await WebViewCarte.CoreWebView2.ExecuteScriptAsync(script.ToString())
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Handles the two message forms the page posts: "SURFACE|" followed by an area, or "lat;lng".
    ''' </summary>
    Private Sub Carte_MessageRecu(sender As Object, e As CoreWebView2WebMessageReceivedEventArgs)
        Try
            Dim message As String = e.TryGetWebMessageAsString()

            If message.StartsWith("SURFACE|") Then
                Dim textePart As String = message.Substring("SURFACE|".Length)
                Dim surface As Decimal

                ' Parsed with invariant culture to match JavaScript's toFixed output. A string
                ' that fails to parse is dropped without any message.
                If Decimal.TryParse(
                    textePart,
                    NumberStyles.Any,
                    CultureInfo.InvariantCulture,
                    surface
                ) Then
                    SurfaceToitureMesureeM2 = Decimal.Round(surface, 2)
                    LblEtat.Text = "Surface de toiture mesurée : " & SurfaceToitureMesureeM2.ToString("0.00") & " m²."

                    RaiseEvent SurfaceToitureChoisie(SurfaceToitureMesureeM2)

                    MessageBox.Show(
                        "Surface envoyée dans le devis : " &
                        SurfaceToitureMesureeM2.ToString("0.00") &
                        " m²." &
                        Environment.NewLine &
                        "Vous pouvez continuer vos calculs dans Form6.",
                        "Surface toiture",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information
                    )
                End If

                Exit Sub
            End If

            ' Example: "45.123456;4.567890" splits into exactly two parts; any other count is
            ' ignored.
            Dim parts As String() = message.Split(";"c)

            If parts.Length <> 2 Then Exit Sub

            ' The text is stored unchanged with dot decimals, and BtnCalculerPVGIS_Click parses it
            ' later.
            TxtLatitude.Text = parts(0)
            TxtLongitude.Text = parts(1)
            LblAdresseTrouvee.Text = "Point sélectionné sur la carte"
            LblEtat.Text = "Point sélectionné. Prêt pour le calcul PVGIS."

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Carte", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only checks that both boxes are non-blank; the number parsing and its error messages belong
    ''' to the PVGIS handler it triggers.
    ''' </summary>
    Private Sub BtnCalculerDepuisCarte_Click(sender As Object, e As EventArgs) Handles BtnCalculerDepuisCarte.Click
        If String.IsNullOrWhiteSpace(TxtLatitude.Text) OrElse String.IsNullOrWhiteSpace(TxtLongitude.Text) Then
            MessageBox.Show("Cliquez d'abord sur un emplacement de la carte.", "Carte", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        BtnCalculerPVGIS.PerformClick()
    End Sub

#End Region

#Region "Calcul PVGIS"

    ''' <summary>
    ''' Validates the coordinates, reads the four numeric inputs, fetches PVGIS JSON and hands it to
    ''' AnalyserResultatPVGIS. Network errors and any other exception get separate messages.
    ''' </summary>
    Private Async Sub BtnCalculerPVGIS_Click(sender As Object, e As EventArgs) Handles BtnCalculerPVGIS.Click
        Try
            ' Disabled before the wait panel pumps messages, so a double click starts one request.
            ' Finally also runs on the invalid-coordinate Exit Sub, so the wait panel is hidden
            ' and the buttons come back.
            BtnCalculerPVGIS.Enabled = False
            BtnRechercherLieu.Enabled = False
            AfficherAttente("Interrogation de PVGIS en cours...")
            ' Yields to the message loop briefly so that the wait panel is painted before the
            ' request starts.
            Await Task.Delay(100)

            LblEtat.Text = "Interrogation de PVGIS..."

            Dim latitude As Double
            Dim longitude As Double

            ' Commas are turned into dots so that a French entry works. Example: "45,5" becomes
            ' "45.5", which parses to 45.5 in invariant culture.
            If Not Double.TryParse(TxtLatitude.Text.Replace(",", "."), NumberStyles.Any, CultureInfo.InvariantCulture, latitude) Then
                MessageBox.Show("Latitude incorrecte." & Environment.NewLine & "Recherchez une ville ou cliquez sur la carte.", "PVGIS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If Not Double.TryParse(TxtLongitude.Text.Replace(",", "."), NumberStyles.Any, CultureInfo.InvariantCulture, longitude) Then
                MessageBox.Show("Longitude incorrecte." & Environment.NewLine & "Recherchez une ville ou cliquez sur la carte.", "PVGIS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim puissance As Double = Convert.ToDouble(NudPuissance.Value)
            Dim inclinaison As Double = Convert.ToDouble(NudInclinaison.Value)
            Dim orientation As Double = Convert.ToDouble(NudOrientation.Value)
            Dim pertes As Double = Convert.ToDouble(NudPertes.Value)

            Dim url As String = ConstruireUrlPVGIS(latitude, longitude, puissance, inclinaison, orientation, pertes)
            ' GetStringAsync throws HttpRequestException on a failed request or a non-success
            ' status, which the first Catch reports as a network error.
            Dim json As String = Await ClientHttp.GetStringAsync(url)

            ' The reference power is recorded before parsing, so a parse exception leaves it
            ' updated while the production values stay unchanged.
            PuissancePVGISReferenceKW = New Decimal(puissance)
            AnalyserResultatPVGIS(json, puissance)
            LblEtat.Text = "Calcul PVGIS terminé."

        Catch ex As HttpRequestException
            MessageBox.Show("Impossible de contacter PVGIS." & Environment.NewLine & Environment.NewLine & ex.Message, "Erreur réseau", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LblEtat.Text = "Erreur de connexion à PVGIS."
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LblEtat.Text = "Erreur."
        Finally
            CacherAttente()
            BtnCalculerPVGIS.Enabled = True
            BtnRechercherLieu.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Builds the PVcalc query, with the URL_PVGIS environment variable replacing the base endpoint
    ''' when it is set. Every number is written in invariant culture so that decimals use dots.
    ''' </summary>
    Private Function ConstruireUrlPVGIS(latitude As Double, longitude As Double, puissance As Double, inclinaison As Double, orientation As Double, pertes As Double) As String
        Dim cultureInv As CultureInfo = CultureInfo.InvariantCulture
        Dim sb As New StringBuilder()

        sb.Append(If(Environment.GetEnvironmentVariable("URL_PVGIS"), "https://re.jrc.ec.europa.eu/api/v5_3/PVcalc") & "?")
        sb.Append("lat=")
        sb.Append(latitude.ToString(cultureInv))
        sb.Append("&lon=")
        sb.Append(longitude.ToString(cultureInv))
        sb.Append("&peakpower=")
        sb.Append(puissance.ToString(cultureInv))
        sb.Append("&loss=")
        sb.Append(pertes.ToString(cultureInv))
        sb.Append("&angle=")
        sb.Append(inclinaison.ToString(cultureInv))
        sb.Append("&aspect=")
        sb.Append(orientation.ToString(cultureInv))
        ' Fixed options: crystalline silicon modules, free-standing mounting, a fixed system,
        ' horizon shading applied, and JSON output.
        sb.Append("&pvtechchoice=crystSi")
        sb.Append("&mountingplace=free")
        sb.Append("&fixed=1")
        sb.Append("&usehorizon=1")
        sb.Append("&outputformat=json")

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Reads outputs.totals.fixed.E_y for the year and outputs.monthly.fixed[].E_m per month,
    ''' stores them in the public properties, and writes the labels and the monthly text report.
    ''' </summary>
    Private Sub AnalyserResultatPVGIS(json As String, puissanceKWc As Double)
        Dim serializer As New JavaScriptSerializer()
        Dim resultat As Object = serializer.DeserializeObject(json)

        ' JavaScriptSerializer returns objects as Dictionary(Of String, Object) and arrays as
        ' Object(). A missing key or an unexpected shape throws here, and the caller's general
        ' Catch shows the exception message.
        Dim root As Dictionary(Of String, Object) = DirectCast(resultat, Dictionary(Of String, Object))
        Dim outputs As Dictionary(Of String, Object) = DirectCast(root("outputs"), Dictionary(Of String, Object))
        Dim totals As Dictionary(Of String, Object) = DirectCast(outputs("totals"), Dictionary(Of String, Object))
        Dim fixedTotals As Dictionary(Of String, Object) = DirectCast(totals("fixed"), Dictionary(Of String, Object))

        Dim productionAnnuelle As Double = Convert.ToDouble(fixedTotals("E_y"), CultureInfo.InvariantCulture)

        ProductionAnnuelleKWh = New Decimal(productionAnnuelle)
        PuissancePVGISReferenceKW = New Decimal(puissanceKWc)

        ' Specific yield. Example: 7200 kWh from 6 kWc gives 1200 kWh/kWc/an. The power control's
        ' minimum of 0.1 keeps the divisor above zero.
        Dim productivite As Double = productionAnnuelle / puissanceKWc

        LblProductionAnnuelle.Text = productionAnnuelle.ToString("N0") & " kWh/an"
        LblProductivite.Text = productivite.ToString("N0") & " kWh/kWc/an"

        ProductionsMensuellesKWh = New Decimal(11) {}

        Dim monthly As Dictionary(Of String, Object) = DirectCast(outputs("monthly"), Dictionary(Of String, Object))
        Dim monthlyFixed As Object() = DirectCast(monthly("fixed"), Object())

        Dim detail As New StringBuilder()
        detail.AppendLine("Production mensuelle PVGIS")
        detail.AppendLine("--------------------------------")

        ' Index 0 is a placeholder, so a PVGIS month number from 1 to 12 indexes the name
        ' directly.
        Dim nomsMois As String() = {
            "", "Janvier", "Février", "Mars", "Avril", "Mai", "Juin",
            "Juillet", "Août", "Septembre", "Octobre", "Novembre", "Décembre"
        }

        For Each o In monthlyFixed
            Dim mois As Dictionary(Of String, Object) = DirectCast(o, Dictionary(Of String, Object))
            Dim numeroMois As Integer = Convert.ToInt32(mois("month"))
            Dim productionMensuelle As Double = Convert.ToDouble(mois("E_m"), CultureInfo.InvariantCulture)

            ' Only month numbers from 1 to 12 are stored, at index month − 1.
            If numeroMois >= 1 AndAlso numeroMois <= 12 Then
                ProductionsMensuellesKWh(numeroMois - 1) = New Decimal(productionMensuelle)
            End If

            detail.AppendLine(nomsMois(numeroMois) & " : " & productionMensuelle.ToString("N0") & " kWh")
        Next

        detail.AppendLine()
        detail.AppendLine("TOTAL ANNUEL : " & productionAnnuelle.ToString("N0") & " kWh")
        detail.AppendLine("Puissance PVGIS : " & puissanceKWc.ToString("0.00") & " kWc")
        detail.AppendLine("Productivité : " & productivite.ToString("N0") & " kWh/kWc/an")

        TxtResultatsMensuels.Text = detail.ToString()
    End Sub

    ''' <summary>
    ''' Opens Form7 modally once a calculation has produced a positive annual figure, handing it the
    ''' PVGIS results together with the investment and battery values received at opening.
    ''' </summary>
    Private Sub BtnOuvrirForm7_Click(sender As Object, e As EventArgs) Handles BtnOuvrirForm7.Click
        If ProductionAnnuelleKWh <= 0D Then
            MessageBox.Show("Veuillez d'abord lancer le calcul PVGIS.", "Amortissement", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim f As New Form7()

        f.ProductionAnnuelleKWh = ProductionAnnuelleKWh
        f.PuissancePVGISReferenceKW = PuissancePVGISReferenceKW
        f.InvestissementInitialTTC = InvestissementTTC
        f.CapaciteBatterieKWh = CapaciteBatterieKWh

        If ProductionsMensuellesKWh IsNot Nothing Then
            ' Array.Clone on Decimal elements gives Form7 an independent copy of the monthly
            ' values.
            f.ProductionsMensuellesKWh = DirectCast(ProductionsMensuellesKWh.Clone(), Decimal())
        End If

        f.ShowDialog(Me)
    End Sub

#End Region

#Region "Recherche de lieu"

    ''' <summary>
    ''' Geocodes the typed text, fills the coordinate boxes and the found-address label, then
    ''' recentres the map. Both action buttons stay disabled until the search ends, whatever the
    ''' outcome.
    ''' </summary>
    Private Async Sub BtnRechercherLieu_Click(sender As Object, e As EventArgs) Handles BtnRechercherLieu.Click
        If String.IsNullOrWhiteSpace(TxtRechercheLieu.Text) Then
            MessageBox.Show("Veuillez saisir une ville, un code postal ou une adresse.", "Recherche", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            BtnRechercherLieu.Enabled = False
            BtnCalculerPVGIS.Enabled = False
            LblEtat.Text = "Recherche du lieu..."

            Dim recherche As String = TxtRechercheLieu.Text.Trim()
            Dim lieu As LieuGeographique = Await RechercherLieuAsync(recherche)

            If lieu Is Nothing Then
                MessageBox.Show("Aucun lieu correspondant n'a été trouvé en France.", "Recherche", MessageBoxButtons.OK, MessageBoxIcon.Information)
                LblEtat.Text = "Lieu non trouvé."
                Exit Sub
            End If

            ' Six decimals in invariant culture, the same format the map posts, so that the PVGIS
            ' handler parses both sources alike.
            TxtLatitude.Text = lieu.Latitude.ToString("0.000000", CultureInfo.InvariantCulture)
            TxtLongitude.Text = lieu.Longitude.ToString("0.000000", CultureInfo.InvariantCulture)
            LblAdresseTrouvee.Text = lieu.NomComplet
            LblEtat.Text = "Lieu trouvé. Prêt pour le calcul PVGIS."

            Await CentrerCarteAsync(lieu.Latitude, lieu.Longitude)

        Catch ex As Exception
            MessageBox.Show("Impossible de rechercher le lieu." & Environment.NewLine & Environment.NewLine & ex.Message, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LblEtat.Text = "Erreur lors de la recherche."
        Finally
            BtnRechercherLieu.Enabled = True
            BtnCalculerPVGIS.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first Nominatim match, or Nothing for an empty or null result. The URL_NOMINATIM
    ''' environment variable replaces the base endpoint when it is set.
    ''' </summary>
    Private Async Function RechercherLieuAsync(recherche As String) As Task(Of LieuGeographique)
        Dim rechercheEncodee As String = Uri.EscapeDataString(recherche)
        ' The query is escaped, limited to one result in France, and asks for French names.
        Dim url As String = If(Environment.GetEnvironmentVariable("URL_NOMINATIM"), "https://nominatim.openstreetmap.org/search") & "?format=jsonv2&limit=1&countrycodes=fr&accept-language=fr&q=" & rechercheEncodee

        Dim json As String = Await ClientHttp.GetStringAsync(url)

        Dim serializer As New JavaScriptSerializer()
        ' The response is a top-level JSON array; each element deserialises to a Dictionary(Of
        ' String, Object).
        Dim resultats As Object() = serializer.Deserialize(Of Object())(json)

        If resultats Is Nothing Then Return Nothing
        If resultats.Length = 0 Then Return Nothing

        Dim premier As Dictionary(Of String, Object) = DirectCast(resultats(0), Dictionary(Of String, Object))

        ' Nominatim sends lat and lon as strings, hence ToString followed by an invariant Parse. A
        ' missing key throws, and the caller's Catch reports it.
        Dim latitude As Double = Double.Parse(premier("lat").ToString(), CultureInfo.InvariantCulture)
        Dim longitude As Double = Double.Parse(premier("lon").ToString(), CultureInfo.InvariantCulture)

        Dim nomComplet As String = ""
        If premier.ContainsKey("display_name") Then nomComplet = premier("display_name").ToString()

        Dim lieu As New LieuGeographique()
        lieu.Latitude = latitude
        lieu.Longitude = longitude
        lieu.NomComplet = nomComplet

        Return lieu
    End Function

    ''' <summary>
    ''' Enter runs the search. SuppressKeyPress keeps the key from reaching the single-line TextBox,
    ''' which would otherwise beep.
    ''' </summary>
    Private Sub TxtRechercheLieu_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtRechercheLieu.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            BtnRechercherLieu.PerformClick()
        End If
    End Sub


#Region "Panneau attente"

    ''' <summary>
    ''' Created once in Load and reused by every calculation; AfficherAttente recreates them if they
    ''' are still Nothing.
    ''' </summary>
    Private panneauAttente As Panel
    Private barreAttente As ProgressBar
    Private lblAttente As Label

    ''' <summary>
    ''' Builds a hidden, fixed-size panel holding a message label and a marquee bar. It is added to
    ''' the form's Controls and brought to the front so that it draws above the map and inputs.
    ''' </summary>
    Private Sub CreerPanneauAttente()
        panneauAttente = New Panel()
        panneauAttente.Width = 420
        panneauAttente.Height = 150
        panneauAttente.BorderStyle = BorderStyle.FixedSingle
        panneauAttente.BackColor = Color.White
        panneauAttente.Visible = False

        lblAttente = New Label()
        lblAttente.AutoSize = False
        lblAttente.TextAlign = ContentAlignment.MiddleCenter
        lblAttente.Font = New Font(Font.FontFamily, 11, FontStyle.Bold)
        lblAttente.Text = "Traitement en cours..." & vbCrLf & "Veuillez patienter."
        lblAttente.Left = 20
        lblAttente.Top = 18
        lblAttente.Width = 380
        lblAttente.Height = 60

        barreAttente = New ProgressBar()
        barreAttente.Left = 30
        barreAttente.Top = 95
        barreAttente.Width = 360
        barreAttente.Height = 22
        barreAttente.Style = ProgressBarStyle.Marquee
        barreAttente.MarqueeAnimationSpeed = 25

        panneauAttente.Controls.Add(lblAttente)
        panneauAttente.Controls.Add(barreAttente)
        Me.Controls.Add(panneauAttente)
        panneauAttente.BringToFront()
    End Sub

    ''' <summary>
    ''' Sets the message, centres the panel in the current client area, shows it and switches on the
    ''' wait cursor.
    ''' </summary>
    Private Sub AfficherAttente(message As String)
        If panneauAttente Is Nothing Then
            CreerPanneauAttente()
        End If

        lblAttente.Text = message & vbCrLf & "Veuillez patienter..."

        ' Example: a 900×600 client area puts the 420×150 panel at left 240, top 225.
        panneauAttente.Left = (Me.ClientSize.Width - panneauAttente.Width) \ 2
        panneauAttente.Top = (Me.ClientSize.Height - panneauAttente.Height) \ 2

        panneauAttente.Visible = True
        panneauAttente.BringToFront()

        Me.UseWaitCursor = True
        ' Processes pending messages so that the panel is painted at once.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hides the panel if it exists and restores the normal cursor; it is called from the Finally
    ''' block of the PVGIS handler.
    ''' </summary>
    Private Sub CacherAttente()
        If panneauAttente IsNot Nothing Then
            panneauAttente.Visible = False
        End If

        Me.UseWaitCursor = False
        Application.DoEvents()
    End Sub

#End Region

#End Region

End Class
