' Takes monthly photovoltaic production from its caller, simulates twelve months of
' self-consumption with and without a battery bank, builds a yearly payback table, and can export
' all of it to a PDF through iTextSharp. The caller sets the public properties before the form is
' shown. The Shown handler copies them into the inputs while a flag keeps automatic recalculation
' silent, then runs one simulation. After that, changes to the battery, power, reserve, price,
' maintenance and bill inputs rerun CalculerSimulation twice and store both results in fields that
' the summaries and the payback table reuse. The PDF export copies the text already shown in the
' three grids and two labels instead of recomputing it.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Threading.Tasks
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Public Class Form7

    ''' <summary>
    ''' Only displayed in the header label; the simulation works from ProductionsMensuellesKWh
    ''' instead.
    ''' </summary>
    Public Property ProductionAnnuelleKWh As Decimal = 0
    ''' <summary>
    ''' Power that the monthly production values were computed for; the simulated power is divided
    ''' by it to scale them, and zero or less means no scaling.
    ''' </summary>
    Public Property PuissancePVGISReferenceKW As Decimal = 0
    ''' <summary>
    ''' Copied into the investment input on Shown only when it is above zero and within that input's
    ''' maximum of 1,000,000.
    ''' </summary>
    Public Property InvestissementInitialTTC As Decimal = 0
    ''' <summary>
    ''' Split into 15, 10 and 5 kWh modules by InitialiserBatteriesDepuisDevis when the form is
    ''' shown.
    ''' </summary>
    Public Property CapaciteBatterieKWh As Decimal = 0
    ''' <summary>
    ''' Twelve slots, January first, all zero by default, so simulations stay disabled until the
    ''' caller supplies values that sum above zero; each value is scaled by the power ratio before
    ''' use.
    ''' </summary>
    Public Property ProductionsMensuellesKWh As Decimal() = New Decimal(11) {}

    Private lblProduction As Label
    Private nudInvestissement As NumericUpDown

    Private nudPrixKWh As NumericUpDown
    Private nudAutoconsommation As NumericUpDown
    Private nudPrixRevente As NumericUpDown
    Private nudHaussePrix As NumericUpDown
    Private nudEntretien As NumericUpDown
    Private nudDuree As NumericUpDown

    Private nudFacturesEDF As NumericUpDown
    Private nudRattrapageEDF As NumericUpDown
    Private nudAbonnementEDF As NumericUpDown
    Private nudConsommationEDF As NumericUpDown
    Private nudReserveBatterie As NumericUpDown
    Private nudPuissancePVSimulee As NumericUpDown

    Private lblPuissanceReference As Label
    Private cmbBatterie1 As ComboBox
    Private cmbBatterie2 As ComboBox
    Private cmbBatterie3 As ComboBox
    Private nudQteBatterie1 As NumericUpDown
    Private nudQteBatterie2 As NumericUpDown
    Private nudQteBatterie3 As NumericUpDown
    Private lblBatterieDevis As Label
    Private lblCapaciteBatterieSimulee As Label
    Private lblDetailBatteries As Label
    Private lblPrixReelKWh As Label
    Private lblDepenseEDF As Label
    Private lblInformationEDF As Label

    Private lblAutonomie As Label
    Private lblResume As Label
    Private grilleComparaison As DataGridView
    Private grilleMensuelle As DataGridView
    Private grille As DataGridView

    ''' <summary>
    ''' Starts True and stays True until Form7_Shown has pushed the caller's values into the inputs;
    ''' while it is set, the change handlers still update labels but skip the recalculation.
    ''' </summary>
    Private initialisationEnCours As Boolean = True
    Private panneauAttente As Panel
    Private lblAttente As Label
    Private pnlCercleAttente As Panel
    ''' <summary>
    ''' A Windows Forms timer, so Tick runs on the UI thread and its handler can invalidate the
    ''' spinner directly.
    ''' </summary>
    Private timerAttente As Timer
    ''' <summary>
    ''' Start angle in degrees of the spinner arc, advanced by the timer and read by the paint
    ''' handler.
    ''' </summary>
    Private angleAttente As Integer = 0
    ''' <summary>
    ''' Last results without and with battery, replaced together by CalculerEtAfficherSimulation;
    ''' they stay Nothing until it first runs, so every reader runs only after it.
    ''' </summary>
    Private dernierSansBatterie As ResultatSimulation = Nothing
    Private dernierAvecBatterie As ResultatSimulation = Nothing

    ''' <summary>
    ''' Builds the whole interface in code; the data properties are read in the Shown handler rather
    ''' than here, so callers can set them after construction.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ConstruireInterface()
    End Sub

    ''' <summary>
    ''' Lays out a four-column table of caption/input pairs, the battery pickers, info labels and
    ''' buttons, then the three grids, and wires the change handlers at the end so that the initial
    ''' values set here trigger no recalculation.
    ''' </summary>
    Private Sub ConstruireInterface()
        Text = "Amortissement et autonomie photovoltaïque"
        StartPosition = FormStartPosition.CenterParent
        Width = 1280
        Height = 980
        MinimumSize = New Size(1050, 760)

        ' Each row holds up to two caption/input pairs, in columns 0–1 and 2–3, chosen by
        ' AjouterChamp's colonne argument.
        Dim table As New TableLayoutPanel()
        table.Dock = DockStyle.Top
        table.AutoSize = True
        table.Padding = New Padding(12)
        table.ColumnCount = 4
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25))
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25))
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25))
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25))

        lblProduction = New Label()
        lblProduction.AutoSize = True
        ' Spelled out as System.Drawing.Font because the iTextSharp import makes the bare name
        ' Font refer to the PDF font type used in the export.
        lblProduction.Font = New System.Drawing.Font(Font, FontStyle.Bold)
        lblProduction.Text = "Production PVGIS en attente..."
        table.Controls.Add(lblProduction, 0, 0)
        table.SetColumnSpan(lblProduction, 4)

        ' CreerNud arguments are value, minimum, maximum, decimal places and increment; this
        ' maximum of 1,000,000 also bounds what Form7_Shown copies from InvestissementInitialTTC.
        nudInvestissement = CreerNud(0, 0, 1000000, 0, 100)

        ' The typed price is only a fallback: PrixKWhUtilise prefers the price derived from the
        ' bill inputs whenever that comes out above zero.
        nudPrixKWh = CreerNud(0.25D, 0, 10, 3, 0.01D)
        ' Share of each month's production assumed to be used on the spot; the rest is surplus
        ' that the battery may store or that is sold.
        nudAutoconsommation = CreerNud(40, 0, 100, 0, 1)
        nudPrixRevente = CreerNud(0.04D, 0, 10, 3, 0.01D)
        nudHaussePrix = CreerNud(2, 0, 20, 1, 0.5D)
        nudEntretien = CreerNud(0, 0, 100000, 0, 10)
        ' A minimum of 1 year keeps the payback loop running at least once.
        nudDuree = CreerNud(25, 1, 40, 0, 1)

        AjouterChamp(table, 1, "Investissement TTC (€) :", nudInvestissement)
        AjouterChamp(table, 1, "Prix électricité (€/kWh) :", nudPrixKWh, 2)
        AjouterChamp(table, 2, "Part du PV consommée directement (%) :", nudAutoconsommation)
        AjouterChamp(table, 2, "Prix rachat surplus (€/kWh) :", nudPrixRevente, 2)
        AjouterChamp(table, 3, "Hausse annuelle électricité (%) :", nudHaussePrix)
        AjouterChamp(table, 3, "Entretien annuel (€) :", nudEntretien, 2)
        AjouterChamp(table, 4, "Durée étude (années) :", nudDuree)

        ' Percentage of total battery capacity held in reserve; 15 % of a 10 kWh bank leaves 8.5
        ' kWh usable per day in CalculerSimulation.
        nudReserveBatterie = CreerNud(15, 0, 50, 0, 1)
        AjouterChamp(table, 4, "Réserve batterie minimale (%) :", nudReserveBatterie, 2)

        ' These four bill inputs feed ObtenirPrixReelKWh; the yearly consumption also sets the
        ' monthly demand in the simulation and must be above zero for any simulation to run.
        nudFacturesEDF = CreerNud(0, 0, 100000, 2, 10)
        nudRattrapageEDF = CreerNud(0, 0, 100000, 2, 10)
        nudAbonnementEDF = CreerNud(0, 0, 10000, 2, 10)
        nudConsommationEDF = CreerNud(0, 0, 1000000, 0, 100)
        AjouterChamp(table, 5, "Factures EDF 12 mois hors rattrapage (€) :", nudFacturesEDF)
        AjouterChamp(table, 5, "Rattrapage EDF (€) :", nudRattrapageEDF, 2)
        AjouterChamp(table, 6, "Abonnement EDF annuel (€) :", nudAbonnementEDF)
        AjouterChamp(table, 6, "Consommation annuelle EDF (kWh) :", nudConsommationEDF, 2)

        lblPuissanceReference = New Label()
        lblPuissanceReference.AutoSize = True
        lblPuissanceReference.Font = New System.Drawing.Font(Font, FontStyle.Bold)
        lblPuissanceReference.Text = "Puissance PVGIS de référence : non renseignée"
        table.Controls.Add(lblPuissanceReference, 0, 7)
        table.SetColumnSpan(lblPuissanceReference, 2)

        ' The default of 6 kWc is replaced on Shown by the reference power when that lies between
        ' 0.1 and 1000.
        nudPuissancePVSimulee = CreerNud(6, 0.1D, 1000, 2, 0.5D)
        AjouterChamp(table, 7, "Puissance PV simulée (kWc) :", nudPuissancePVSimulee, 2)

        lblBatterieDevis = New Label()
        lblBatterieDevis.AutoSize = True
        lblBatterieDevis.Font = New System.Drawing.Font(Font, FontStyle.Bold)
        lblBatterieDevis.Text = "Batterie du devis : aucune"
        table.Controls.Add(lblBatterieDevis, 0, 8)
        table.SetColumnSpan(lblBatterieDevis, 4)

        ' InitialiserBatteriesDepuisDevis fills the rows with 15, 10 and 5 kWh modules in that
        ' order, but the user may pick any size in any row; capacities add up across rows.
        cmbBatterie1 = CreerComboBatterie()
        ' Up to 20 modules per row, so at most 3 × 20 × 15 = 900 kWh can be simulated.
        nudQteBatterie1 = CreerNud(0, 0, 20, 0, 1)
        table.Controls.Add(CreerLabel("Batterie 1 :"), 0, 9)
        table.Controls.Add(cmbBatterie1, 1, 9)
        table.Controls.Add(CreerLabel("Quantité :"), 2, 9)
        table.Controls.Add(nudQteBatterie1, 3, 9)

        cmbBatterie2 = CreerComboBatterie()
        nudQteBatterie2 = CreerNud(0, 0, 20, 0, 1)
        table.Controls.Add(CreerLabel("Batterie 2 :"), 0, 10)
        table.Controls.Add(cmbBatterie2, 1, 10)
        table.Controls.Add(CreerLabel("Quantité :"), 2, 10)
        table.Controls.Add(nudQteBatterie2, 3, 10)

        cmbBatterie3 = CreerComboBatterie()
        nudQteBatterie3 = CreerNud(0, 0, 20, 0, 1)
        table.Controls.Add(CreerLabel("Batterie 3 :"), 0, 11)
        table.Controls.Add(cmbBatterie3, 1, 11)
        table.Controls.Add(CreerLabel("Quantité :"), 2, 11)
        table.Controls.Add(nudQteBatterie3, 3, 11)

        lblCapaciteBatterieSimulee = New Label()
        lblCapaciteBatterieSimulee.AutoSize = True
        lblCapaciteBatterieSimulee.Font = New System.Drawing.Font(Font, FontStyle.Bold)
        lblCapaciteBatterieSimulee.Text = "Capacité totale simulée : 0 kWh"
        table.Controls.Add(lblCapaciteBatterieSimulee, 0, 12)
        table.SetColumnSpan(lblCapaciteBatterieSimulee, 2)

        lblDetailBatteries = New Label()
        lblDetailBatteries.AutoSize = True
        lblDetailBatteries.Font = New System.Drawing.Font(Font, FontStyle.Bold)
        lblDetailBatteries.Text = "Configuration : aucune batterie"
        table.Controls.Add(lblDetailBatteries, 2, 12)
        table.SetColumnSpan(lblDetailBatteries, 2)

        lblDepenseEDF = New Label()
        lblDepenseEDF.AutoSize = True
        lblDepenseEDF.Font = New System.Drawing.Font(Font, FontStyle.Bold)
        lblDepenseEDF.Text = "Dépense EDF annuelle réelle : non renseignée"
        table.Controls.Add(lblDepenseEDF, 0, 13)
        table.SetColumnSpan(lblDepenseEDF, 2)

        lblPrixReelKWh = New Label()
        lblPrixReelKWh.AutoSize = True
        lblPrixReelKWh.Font = New System.Drawing.Font(Font, FontStyle.Bold)
        lblPrixReelKWh.Text = "Prix réel du kWh : non disponible"
        table.Controls.Add(lblPrixReelKWh, 2, 13)
        table.SetColumnSpan(lblPrixReelKWh, 2)

        lblInformationEDF = New Label()
        lblInformationEDF.AutoSize = True
        lblInformationEDF.Text = "La batterie utilise le surplus photovoltaïque restant après consommation directe."
        table.Controls.Add(lblInformationEDF, 0, 14)
        table.SetColumnSpan(lblInformationEDF, 4)

        Dim panneauBoutons As New FlowLayoutPanel()
        panneauBoutons.AutoSize = True
        panneauBoutons.FlowDirection = FlowDirection.LeftToRight
        panneauBoutons.WrapContents = False
        panneauBoutons.Dock = DockStyle.Fill
        panneauBoutons.Padding = New Padding(5)

        Dim btnCalculer As New Button()
        btnCalculer.Text = "Calculer l'amortissement"
        btnCalculer.AutoSize = True
        ' CalculerAmortissement reruns the simulation itself before building the payback table, so
        ' it does not depend on an earlier click on the second button.
        AddHandler btnCalculer.Click, AddressOf CalculerAmortissement

        Dim btnSimuler As New Button()
        btnSimuler.Text = "Recalculer la simulation"
        btnSimuler.AutoSize = True
        ' Runs the same simulation as the automatic path, but reports missing inputs in message
        ' boxes instead of skipping silently.
        AddHandler btnSimuler.Click, AddressOf SimulerAutonomie

        Dim btnPdf As New Button()
        btnPdf.Text = "Enregistrer en PDF"
        btnPdf.AutoSize = True
        ' Export is refused until the monthly grid holds rows, that is, until at least one
        ' simulation has completed.
        AddHandler btnPdf.Click, AddressOf EnregistrerEnPDF

        panneauBoutons.Controls.Add(btnCalculer)
        panneauBoutons.Controls.Add(btnSimuler)
        panneauBoutons.Controls.Add(btnPdf)
        table.Controls.Add(panneauBoutons, 0, 15)
        table.SetColumnSpan(panneauBoutons, 4)

        lblAutonomie = New Label()
        lblAutonomie.AutoSize = True
        ' Caps the width so the long multi-line summary wraps inside the form.
        lblAutonomie.MaximumSize = New Size(1180, 0)
        lblAutonomie.Padding = New Padding(10)
        lblAutonomie.Font = New System.Drawing.Font(Font, FontStyle.Bold)
        lblAutonomie.Text = "Simulation énergétique : en attente"
        table.Controls.Add(lblAutonomie, 0, 16)
        table.SetColumnSpan(lblAutonomie, 4)

        lblResume = New Label()
        ' Holds the payback verdict written by CalculerAmortissement and stays empty until then.
        lblResume.Dock = DockStyle.Top
        lblResume.AutoSize = True
        lblResume.Padding = New Padding(12, 4, 12, 8)
        lblResume.Font = New System.Drawing.Font(Font, FontStyle.Bold)

        grilleComparaison = New DataGridView()
        grilleComparaison.Dock = DockStyle.Bottom
        grilleComparaison.Height = 220
        grilleComparaison.AllowUserToAddRows = False
        grilleComparaison.AllowUserToDeleteRows = False
        grilleComparaison.ReadOnly = True
        grilleComparaison.RowHeadersVisible = False
        grilleComparaison.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' The first argument of each Columns.Add is the column name that ValeurCellulePDF uses to
        ' read cells back, so these names must stay in step with the PDF export.
        grilleComparaison.Columns.Add("Critere", "Comparaison annuelle")
        grilleComparaison.Columns.Add("SansBatterie", "Sans batterie")
        grilleComparaison.Columns.Add("AvecBatterie", "Avec batterie")

        grilleMensuelle = New DataGridView()
        grilleMensuelle.Dock = DockStyle.Bottom
        grilleMensuelle.Height = 300
        grilleMensuelle.AllowUserToAddRows = False
        grilleMensuelle.AllowUserToDeleteRows = False
        grilleMensuelle.ReadOnly = True
        grilleMensuelle.RowHeadersVisible = False
        grilleMensuelle.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Eight columns, matching the eight values AfficherTableauMensuel adds per row and the
        ' eight PDF columns.
        grilleMensuelle.Columns.Add("Mois", "Mois")
        grilleMensuelle.Columns.Add("ProdMois", "PV produit")
        grilleMensuelle.Columns.Add("ConsoMois", "Consommation")
        grilleMensuelle.Columns.Add("DirectMois", "PV direct")
        grilleMensuelle.Columns.Add("BatterieMois", "Batterie")
        grilleMensuelle.Columns.Add("ReseauMois", "EDF")
        grilleMensuelle.Columns.Add("SurplusMois", "Surplus")
        grilleMensuelle.Columns.Add("AutonomieMois", "Autonomie")

        grille = New DataGridView()
        grille.Dock = DockStyle.Fill
        grille.AllowUserToAddRows = False
        grille.AllowUserToDeleteRows = False
        grille.ReadOnly = True
        grille.RowHeadersVisible = False
        grille.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Six columns, matching the values CalculerAmortissement adds per year and the six PDF
        ' columns.
        grille.Columns.Add("Annee", "Année")
        grille.Columns.Add("Production", "Production")
        grille.Columns.Add("PrixKWh", "Prix kWh")
        grille.Columns.Add("Gain", "Gain annuel")
        grille.Columns.Add("Cumul", "Cumul")
        grille.Columns.Add("Reste", "Reste à amortir")

        ' Windows Forms docks controls in reverse order of addition, so the table takes the top
        ' first, the summary label sits below it, the monthly grid takes the very bottom with the
        ' comparison grid above it, and this Fill grid receives the remaining space.
        Controls.Add(grille)
        Controls.Add(grilleComparaison)
        Controls.Add(grilleMensuelle)
        Controls.Add(lblResume)
        Controls.Add(table)
        ' Created after the docked controls and brought to front so it floats above them; it has
        ' no Dock and is centred by AfficherAttente.
        CreerPanneauAttente()

        ' Les simulations énergétiques se recalculent automatiquement après chaque
        ' changement de configuration batterie, puissance installée ou consommation EDF.
        AddHandler cmbBatterie1.SelectedIndexChanged, AddressOf BatterieSimulationChangee
        AddHandler cmbBatterie2.SelectedIndexChanged, AddressOf BatterieSimulationChangee
        AddHandler cmbBatterie3.SelectedIndexChanged, AddressOf BatterieSimulationChangee
        AddHandler nudQteBatterie1.ValueChanged, AddressOf BatterieSimulationChangee
        AddHandler nudQteBatterie2.ValueChanged, AddressOf BatterieSimulationChangee
        AddHandler nudQteBatterie3.ValueChanged, AddressOf BatterieSimulationChangee
        ' Price, resale and maintenance changes also go through ParametreSimulationChange because
        ' they feed the money rows of the comparison and the price label.
        AddHandler nudPuissancePVSimulee.ValueChanged, AddressOf ParametreSimulationChange
        AddHandler nudReserveBatterie.ValueChanged, AddressOf ParametreSimulationChange
        AddHandler nudAutoconsommation.ValueChanged, AddressOf ParametreSimulationChange
        AddHandler nudPrixKWh.ValueChanged, AddressOf ParametreSimulationChange
        AddHandler nudPrixRevente.ValueChanged, AddressOf ParametreSimulationChange
        AddHandler nudEntretien.ValueChanged, AddressOf ParametreSimulationChange
        ' Bill inputs refresh the spending and price labels before recalculating, since the price
        ' they produce replaces the typed one.
        AddHandler nudConsommationEDF.ValueChanged, AddressOf ConsommationEDFChangee
        AddHandler nudFacturesEDF.ValueChanged, AddressOf ConsommationEDFChangee
        AddHandler nudRattrapageEDF.ValueChanged, AddressOf ConsommationEDFChangee
        AddHandler nudAbonnementEDF.ValueChanged, AddressOf ConsommationEDFChangee
    End Sub

    ''' <summary>
    ''' Minimum and Maximum are set before Value because NumericUpDown throws
    ''' ArgumentOutOfRangeException when Value falls outside its current range.
    ''' </summary>
    Private Function CreerNud(valeur As Decimal, minimum As Decimal, maximum As Decimal,
                              decimales As Integer, increment As Decimal) As NumericUpDown
        Dim nud As New NumericUpDown()
        nud.Minimum = minimum
        nud.Maximum = maximum
        nud.DecimalPlaces = decimales
        nud.Increment = increment
        nud.Value = valeur
        nud.Width = 130
        Return nud
    End Function

    ''' <summary>
    ''' Left-anchored, auto-sized caption for a table cell.
    ''' </summary>
    Private Function CreerLabel(texte As String) As Label
        Dim label As New Label()
        label.Text = texte
        label.AutoSize = True
        label.Anchor = AnchorStyles.Left
        Return label
    End Function

    ''' <summary>
    ''' Item order matters: CapaciteCombo maps index 1, 2 and 3 to 5, 10 and 15 kWh and index 0 to
    ''' no battery, and InitialiserBatteriesDepuisDevis selects items by index.
    ''' </summary>
    Private Function CreerComboBatterie() As ComboBox
        Dim combo As New ComboBox()
        combo.DropDownStyle = ComboBoxStyle.DropDownList
        combo.Width = 150
        combo.Items.Add("Aucune")
        combo.Items.Add("5 kWh")
        combo.Items.Add("10 kWh")
        combo.Items.Add("15 kWh")
        combo.SelectedIndex = 0
        Return combo
    End Function

    ''' <summary>
    ''' Places the caption in column colonne and the input in colonne + 1 on the given row; callers
    ''' pass 0 or 2 so that two pairs share a row.
    ''' </summary>
    Private Sub AjouterChamp(table As TableLayoutPanel, ligne As Integer, texte As String, controle As Control, Optional colonne As Integer = 0)
        Dim label As New Label()
        label.Text = texte
        label.AutoSize = True
        label.Anchor = AnchorStyles.Left
        controle.Anchor = AnchorStyles.Left
        table.Controls.Add(label, colonne, ligne)
        table.Controls.Add(controle, colonne + 1, ligne)
    End Sub

    ''' <summary>
    ''' Maps by index rather than by item text; index 0 and no selection (-1) both count as zero
    ''' capacity.
    ''' </summary>
    Private Function CapaciteCombo(cb As ComboBox) As Decimal
        Select Case cb.SelectedIndex
            Case 1 : Return 5D
            Case 2 : Return 10D
            Case 3 : Return 15D
            Case Else : Return 0D
        End Select
    End Function

    ''' <summary>
    ''' Sum of module size times quantity over the three rows; for example, 1 × 15 plus 2 × 5 gives
    ''' 25 kWh. This is the bank size before the reserve is taken off.
    ''' </summary>
    Private Function ObtenirCapaciteBatterieSimulee() As Decimal
        Dim total As Decimal = 0D

        total += CapaciteCombo(cmbBatterie1) * nudQteBatterie1.Value
        total += CapaciteCombo(cmbBatterie2) * nudQteBatterie2.Value
        total += CapaciteCombo(cmbBatterie3) * nudQteBatterie3.Value

        Return total
    End Function

    ''' <summary>
    ''' Returns an empty string when the row has no size or a zero quantity, so
    ''' ObtenirDetailBatteries can drop it; otherwise it returns text such as "2 × 10 kWh".
    ''' </summary>
    Private Function DetailUneBatterie(cb As ComboBox, qte As NumericUpDown) As String
        Dim capaciteUnitaire As Decimal = CapaciteCombo(cb)

        If capaciteUnitaire <= 0D OrElse qte.Value <= 0D Then
            Return ""
        End If

        Return Convert.ToInt32(qte.Value).ToString() & " × " & capaciteUnitaire.ToString("0") & " kWh"
    End Function

    ''' <summary>
    ''' Joins the non-empty rows with " + ", such as "1 × 15 kWh + 1 × 5 kWh", and falls back to
    ''' "Aucune batterie" when every row is empty; the label, the summary and the PDF header all use
    ''' it.
    ''' </summary>
    Private Function ObtenirDetailBatteries() As String
        Dim details As New List(Of String)

        Dim d1 As String = DetailUneBatterie(cmbBatterie1, nudQteBatterie1)
        Dim d2 As String = DetailUneBatterie(cmbBatterie2, nudQteBatterie2)
        Dim d3 As String = DetailUneBatterie(cmbBatterie3, nudQteBatterie3)

        If d1 <> "" Then details.Add(d1)
        If d2 <> "" Then details.Add(d2)
        If d3 <> "" Then details.Add(d3)

        If details.Count = 0 Then
            Return "Aucune batterie"
        End If

        Return String.Join(" + ", details)
    End Function

    ''' <summary>
    ''' Refreshes both battery labels on every picker or quantity change, even during
    ''' initialisation, then requests a recalculation that the initialisation flag may suppress.
    ''' </summary>
    Private Sub BatterieSimulationChangee(sender As Object, e As EventArgs)
        Dim capacite As Decimal = ObtenirCapaciteBatterieSimulee()
        lblCapaciteBatterieSimulee.Text = "Capacité totale simulée : " & capacite.ToString("0.0") & " kWh"
        lblDetailBatteries.Text = "Configuration : " & ObtenirDetailBatteries()
        RecalculerSimulationAutomatique()
    End Sub

    ''' <summary>
    ''' Resets all three rows, then splits the quoted capacity greedily into 15, 10 and 5 kWh
    ''' modules. For 35 kWh this gives 2 × 15 and 1 × 5; for 27 kWh it gives 1 × 15 and 1 × 10, and
    ''' the remaining 2 kWh is not represented.
    ''' </summary>
    Private Sub InitialiserBatteriesDepuisDevis()
        ' Each assignment raises the change handlers; during Form7_Shown the initialisation flag
        ' keeps them from recalculating.
        cmbBatterie1.SelectedIndex = 0
        cmbBatterie2.SelectedIndex = 0
        cmbBatterie3.SelectedIndex = 0
        nudQteBatterie1.Value = 0
        nudQteBatterie2.Value = 0
        nudQteBatterie3.Value = 0

        ' With no quoted battery, every row stays at "Aucune" with quantity 0.
        If CapaciteBatterieKWh <= 0D Then
            Return
        End If

        Dim reste As Decimal = CapaciteBatterieKWh
        ' After the 15 kWh modules are removed, the remainder is below 15, so the 10 and 5 kWh
        ' counts below can only be 0 or 1.
        Dim nb15 As Integer = Convert.ToInt32(Math.Floor(reste / 15D))
        reste -= nb15 * 15D

        Dim nb10 As Integer = Convert.ToInt32(Math.Floor(reste / 10D))
        reste -= nb10 * 10D

        Dim nb5 As Integer = Convert.ToInt32(Math.Floor(reste / 5D))

        If nb15 > 0 Then
            cmbBatterie1.SelectedIndex = 3
            ' Math.Min keeps the value within the NumericUpDown range; 400 kWh yields 26 modules
            ' of 15, which is capped to 20.
            nudQteBatterie1.Value = Math.Min(nb15, Convert.ToInt32(nudQteBatterie1.Maximum))
        End If

        If nb10 > 0 Then
            cmbBatterie2.SelectedIndex = 2
            nudQteBatterie2.Value = Math.Min(nb10, Convert.ToInt32(nudQteBatterie2.Maximum))
        End If

        If nb5 > 0 Then
            cmbBatterie3.SelectedIndex = 1
            nudQteBatterie3.Value = Math.Min(nb5, Convert.ToInt32(nudQteBatterie3.Maximum))
        End If
    End Sub

    ''' <summary>
    ''' Ratio of simulated to reference power, applied linearly to every monthly production; 9 kWc
    ''' over a 6 kWc reference gives 1.5. Without a reference power, the monthly values are used
    ''' unchanged whatever power is entered.
    ''' </summary>
    Private Function ObtenirCoefficientPuissancePV() As Decimal
        If PuissancePVGISReferenceKW <= 0D Then
            Return 1D
        End If

        Return nudPuissancePVSimulee.Value / PuissancePVGISReferenceKW
    End Function

    ''' <summary>
    ''' Returns 0 for a missing array or an out-of-range month instead of throwing; otherwise it
    ''' returns the caller's value for that month times the power ratio.
    ''' </summary>
    Private Function ObtenirProductionMoisSimulee(indexMois As Integer) As Decimal
        If ProductionsMensuellesKWh Is Nothing Then
            Return 0D
        End If

        If indexMois < 0 OrElse indexMois >= ProductionsMensuellesKWh.Length Then
            Return 0D
        End If

        Return ProductionsMensuellesKWh(indexMois) * ObtenirCoefficientPuissancePV()
    End Function

    ''' <summary>
    ''' Twelve months of bills plus the catch-up amount, subscription included.
    ''' </summary>
    Private Function ObtenirDepenseEDFReelle() As Decimal
        Return nudFacturesEDF.Value + nudRattrapageEDF.Value
    End Function

    ''' <summary>
    ''' Removes the yearly subscription so only the energy part remains; the result is clamped at
    ''' zero when the subscription exceeds the bills.
    ''' </summary>
    Private Function ObtenirDepenseEnergieEDF() As Decimal
        Dim depenseEnergie As Decimal = ObtenirDepenseEDFReelle() - nudAbonnementEDF.Value

        If depenseEnergie < 0D Then
            depenseEnergie = 0D
        End If

        Return depenseEnergie
    End Function

    ''' <summary>
    ''' Energy spending divided by yearly consumption: bills of 1,200 plus a catch-up of 100, minus
    ''' a subscription of 200, over 5,000 kWh gives 0.22 per kWh. Returns 0 when consumption or
    ''' energy spending is not positive, which also avoids dividing by zero.
    ''' </summary>
    Private Function ObtenirPrixReelKWh() As Decimal
        Dim consommation As Decimal = nudConsommationEDF.Value

        If consommation <= 0D Then
            Return 0D
        End If

        Dim depenseEnergie As Decimal = ObtenirDepenseEnergieEDF()

        If depenseEnergie <= 0D Then
            Return 0D
        End If

        Return depenseEnergie / consommation
    End Function

    ''' <summary>
    ''' Single source of the price used by the simulation and the payback table: the derived price
    ''' when it is positive, otherwise the manually entered one.
    ''' </summary>
    Private Function PrixKWhUtilise() As Decimal
        Dim prixReel As Decimal = ObtenirPrixReelKWh()

        If prixReel > 0D Then
            Return prixReel
        End If

        Return nudPrixKWh.Value
    End Function

    ''' <summary>
    ''' Sender and arguments are never read, so callers pass Nothing. Shows the summed bills, and
    ''' either the derived price or the manual price marked as such.
    ''' </summary>
    Private Sub MiseAJourInformationsEDF(sender As Object, e As EventArgs)
        Dim depenseEDF As Decimal = ObtenirDepenseEDFReelle()

        If depenseEDF > 0D Then
            lblDepenseEDF.Text = "Dépense EDF annuelle réelle : " & depenseEDF.ToString("C2")
        Else
            lblDepenseEDF.Text = "Dépense EDF annuelle réelle : non renseignée"
        End If

        Dim prixReel As Decimal = ObtenirPrixReelKWh()

        If prixReel > 0D Then
            lblPrixReelKWh.Text = "Prix réel calculé du kWh : " & prixReel.ToString("0.000") & " €/kWh"
        Else
            lblPrixReelKWh.Text = "Prix réel du kWh : " & nudPrixKWh.Value.ToString("0.000") & " €/kWh (manuel)"
        End If
    End Sub

    ''' <summary>
    ''' The labels are updated first so they match the price that the recalculation then uses.
    ''' </summary>
    Private Sub ConsommationEDFChangee(sender As Object, e As EventArgs)
        MiseAJourInformationsEDF(sender, e)
        RecalculerSimulationAutomatique()
    End Sub

    ''' <summary>
    ''' Same two steps for the power, reserve, share, price, resale and maintenance inputs.
    ''' </summary>
    Private Sub ParametreSimulationChange(sender As Object, e As EventArgs)
        MiseAJourInformationsEDF(Nothing, EventArgs.Empty)
        RecalculerSimulationAutomatique()
    End Sub

    ''' <summary>
    ''' True only for exactly twelve values whose sum is above zero; the default all-zero array, or
    ''' any other length, blocks both the automatic and the manual simulations.
    ''' </summary>
    Private Function ProductionsMensuellesDisponibles() As Boolean
        If ProductionsMensuellesKWh Is Nothing Then Return False
        If ProductionsMensuellesKWh.Length <> 12 Then Return False

        Dim totalMensuel As Decimal = 0D

        For i As Integer = 0 To 11
            totalMensuel += ProductionsMensuellesKWh(i)
        Next

        Return totalMensuel > 0D
    End Function

    ''' <summary>
    ''' Models one year month by month. Monthly demand is the yearly consumption spread evenly per
    ''' day; part of the production is used directly; the rest is surplus that may charge the
    ''' battery at 90 % efficiency; whatever is still missing is bought from the grid. With
    ''' utiliserBatterie False the capacity stays zero, so the same loop yields the no-battery
    ''' baseline. Money values are derived from the totals at the end.
    ''' </summary>
    Private Function CalculerSimulation(utiliserBatterie As Boolean) As ResultatSimulation
        Dim resultat As New ResultatSimulation()

        Dim moisNoms() As String = {"Janvier", "Février", "Mars", "Avril", "Mai", "Juin", "Juillet", "Août", "Septembre", "Octobre", "Novembre", "Décembre"}
        ' February is fixed at 28 days; the twelve lengths sum to 365, matching the daily average
        ' below, so the monthly demands add back up to the yearly input.
        Dim joursMois() As Integer = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}

        Dim consommationEDFAnnuelle As Decimal = nudConsommationEDF.Value
        ' A yearly 3,650 kWh gives 10 kWh a day, hence 310 kWh for a 31-day month.
        Dim consommationMoyenneDuJour As Decimal = consommationEDFAnnuelle / 365D

        Dim capaciteBatterieTotale As Decimal = 0D
        If utiliserBatterie Then
            capaciteBatterieTotale = ObtenirCapaciteBatterieSimulee()
        End If

        Dim reserveMinimale As Decimal = nudReserveBatterie.Value / 100D
        ' Usable daily capacity: 10 kWh with a 15 % reserve leaves 8.5 kWh.
        Dim capaciteBatterieUtilisable As Decimal = capaciteBatterieTotale * (1D - reserveMinimale)

        If capaciteBatterieUtilisable < 0D Then
            capaciteBatterieUtilisable = 0D
        End If

        ' Applied once: each kWh of surplus stored yields 0.9 kWh to the home.
        Dim rendementBatterie As Decimal = 0.9D
        Dim pourcentageAutoconsommation As Decimal = nudAutoconsommation.Value / 100D

        For indexMois As Integer = 0 To 11
            Dim productionMois As Decimal = ObtenirProductionMoisSimulee(indexMois)
            Dim consommationMois As Decimal = consommationMoyenneDuJour * joursMois(indexMois)

            ' Direct use is the chosen share of production, capped at the month's demand: 200 kWh
            ' produced at 40 % gives 80 kWh against 310 kWh of demand.
            Dim pvDirect As Decimal = productionMois * pourcentageAutoconsommation
            pvDirect = Math.Min(pvDirect, consommationMois)

            If pvDirect < 0D Then
                pvDirect = 0D
            End If

            ' Demand left after direct use, 230 kWh in the example; the battery may cover part of
            ' it.
            Dim besoinPourBatterie As Decimal = consommationMois - pvDirect

            If besoinPourBatterie < 0D Then
                besoinPourBatterie = 0D
            End If

            ' Production not used directly, 120 kWh in the example; it may charge the battery, and
            ' the rest is sold.
            Dim surplusAvantBatterie As Decimal = productionMois - pvDirect

            If surplusAvantBatterie < 0D Then
                surplusAvantBatterie = 0D
            End If

            Dim energieBatterie As Decimal = 0D
            Dim energieFournieBatterie As Decimal = 0D

            ' The battery acts only when it is enabled and has usable capacity, surplus to store
            ' and demand to serve; otherwise all surplus is sold and all remaining need is bought
            ' from the grid.
            If utiliserBatterie AndAlso capaciteBatterieUtilisable > 0D AndAlso surplusAvantBatterie > 0D AndAlso besoinPourBatterie > 0D Then
                ' Assumes at most one full usable cycle per day: 8.5 kWh over 31 days allows 263.5
                ' kWh.
                Dim energieMaxParMois As Decimal = capaciteBatterieUtilisable * joursMois(indexMois)

                ' Surplus needed to cover the remaining need after losses: 230 / 0.9 ≈ 255.6 kWh.
                Dim chargeNecessaire As Decimal = besoinPourBatterie / rendementBatterie

                ' Stored energy is the smallest of the surplus, the monthly cycle limit and the
                ' needed charge; in the example min(120, 263.5, 255.6) = 120 kWh, which delivers
                ' 108 kWh. In a sunny month with only 70 kWh of need, the needed charge of 77.8
                ' kWh is the limit and delivery is exactly 70 kWh.
                energieBatterie = Math.Min(surplusAvantBatterie, energieMaxParMois)
                energieBatterie = Math.Min(energieBatterie, chargeNecessaire)

                ' Energy the battery delivers to the home after losses. It is what the month's
                ' Batterie field and the annual Batterie total receive.
                energieFournieBatterie = energieBatterie * rendementBatterie

                If energieFournieBatterie > besoinPourBatterie Then
                    energieFournieBatterie = besoinPourBatterie
                End If
            End If

            ' Grid purchase is the need the battery did not cover: 230 − 108 = 122 kWh in the
            ' example.
            Dim edfTotal As Decimal = besoinPourBatterie - energieFournieBatterie

            If edfTotal < 0D Then
                edfTotal = 0D
            End If

            ' The stored amount is subtracted before losses, so the 10 % lost counts neither as
            ' sold nor as delivered; 120 − 120 leaves 0 kWh to sell in the example.
            Dim surplusTotal As Decimal = surplusAvantBatterie - energieBatterie

            If surplusTotal < 0D Then
                surplusTotal = 0D
            End If

            ' Share of demand not bought from the grid: (310 − 122) / 310 ≈ 60.6 % with the
            ' battery, and 80 / 310 ≈ 25.8 % without it.
            Dim autonomieMois As Decimal = 0D

            If consommationMois > 0D Then
                autonomieMois = ((consommationMois - edfTotal) / consommationMois) * 100D
            End If

            If autonomieMois > 100D Then
                autonomieMois = 100D
            End If

            If autonomieMois < 0D Then
                autonomieMois = 0D
            End If

            ' One record per month, in calendar order, for the monthly grid.
            Dim detailMois As New ResultatMois()
            detailMois.Mois = moisNoms(indexMois)
            detailMois.Production = productionMois
            detailMois.Consommation = consommationMois
            detailMois.PVDirect = pvDirect
            detailMois.Batterie = energieFournieBatterie
            detailMois.EDF = edfTotal
            detailMois.Surplus = surplusTotal
            detailMois.Autonomie = autonomieMois

            resultat.Mois.Add(detailMois)

            ' Yearly totals are plain sums of the monthly values.
            resultat.Production += productionMois
            resultat.Consommation += consommationMois
            resultat.PVDirect += pvDirect
            resultat.Batterie += energieFournieBatterie
            resultat.EDF += edfTotal
            resultat.Surplus += surplusTotal
        Next

        ' Yearly autonomy is recomputed from the totals rather than averaged from the monthly
        ' percentages, so months with higher demand weigh more.
        If resultat.Consommation > 0D Then
            resultat.Autonomie = ((resultat.Consommation - resultat.EDF) / resultat.Consommation) * 100D
        End If

        If resultat.Autonomie > 100D Then
            resultat.Autonomie = 100D
        End If

        If resultat.Autonomie < 0D Then
            resultat.Autonomie = 0D
        End If

        ' Money values use one price for the whole year: the derived bill price when available.
        Dim prixKWh As Decimal = PrixKWhUtilise()

        ' Savings value every kWh not bought from the grid: a demand of 3,650 kWh with 1,500 kWh
        ' still bought, at 0.25 per kWh, gives 537.50.
        resultat.EconomieEDF = (resultat.Consommation - resultat.EDF) * prixKWh
        resultat.RachatSurplus = resultat.Surplus * nudPrixRevente.Value
        resultat.CoutEDFRestant = resultat.EDF * prixKWh
        ' The subscription is added only to the remaining cost; it is not part of GainTotal.
        resultat.CoutEDFRestantAvecAbonnement = resultat.CoutEDFRestant + nudAbonnementEDF.Value
        ' Maintenance is deducted once a year from savings plus resale.
        resultat.GainTotal = resultat.EconomieEDF + resultat.RachatSurplus - nudEntretien.Value

        Return resultat
    End Function

    ''' <summary>
    ''' Quiet path used by the change handlers. It skips while initialising; when consumption is
    ''' zero it clears the monthly and comparison grids, which also blocks the PDF export, and shows
    ''' a hint; when monthly production is missing it leaves the previous results on screen.
    ''' </summary>
    Private Sub RecalculerSimulationAutomatique()
        If initialisationEnCours Then
            Return
        End If

        If nudConsommationEDF.Value <= 0D Then
            grilleMensuelle.Rows.Clear()
            grilleComparaison.Rows.Clear()
            lblAutonomie.Text = "Renseignez la consommation annuelle EDF pour lancer la simulation."
            Return
        End If

        If Not ProductionsMensuellesDisponibles() Then
            Return
        End If

        CalculerEtAfficherSimulation()
    End Sub

    ''' <summary>
    ''' Runs both scenarios, then refreshes the comparison, the monthly grid (which always shows the
    ''' battery scenario) and the summary label; the payback table later reuses the two stored
    ''' results.
    ''' </summary>
    Private Sub CalculerEtAfficherSimulation()
        dernierSansBatterie = CalculerSimulation(False)
        dernierAvecBatterie = CalculerSimulation(True)

        AfficherComparaison()
        AfficherTableauMensuel(dernierAvecBatterie)
        AfficherResumeSimulation()
    End Sub

    ''' <summary>
    ''' The no-battery column shows battery energy as a fixed "0 kWh"; every other row reads the
    ''' stored results.
    ''' </summary>
    Private Sub AfficherComparaison()
        grilleComparaison.Rows.Clear()

        AjouterComparaison("Production PV", dernierSansBatterie.Production.ToString("N0") & " kWh", dernierAvecBatterie.Production.ToString("N0") & " kWh")
        AjouterComparaison("PV consommé directement", dernierSansBatterie.PVDirect.ToString("N0") & " kWh", dernierAvecBatterie.PVDirect.ToString("N0") & " kWh")
        AjouterComparaison("Énergie fournie par batterie", "0 kWh", dernierAvecBatterie.Batterie.ToString("N0") & " kWh")
        AjouterComparaison("Achat EDF restant", dernierSansBatterie.EDF.ToString("N0") & " kWh", dernierAvecBatterie.EDF.ToString("N0") & " kWh")
        AjouterComparaison("Surplus injecté", dernierSansBatterie.Surplus.ToString("N0") & " kWh", dernierAvecBatterie.Surplus.ToString("N0") & " kWh")
        AjouterComparaison("Rachat du surplus", dernierSansBatterie.RachatSurplus.ToString("C2"), dernierAvecBatterie.RachatSurplus.ToString("C2"))
        AjouterComparaison("Économie sur achat EDF", dernierSansBatterie.EconomieEDF.ToString("C2"), dernierAvecBatterie.EconomieEDF.ToString("C2"))
        AjouterComparaison("Coût EDF restant + abonnement", dernierSansBatterie.CoutEDFRestantAvecAbonnement.ToString("C2"), dernierAvecBatterie.CoutEDFRestantAvecAbonnement.ToString("C2"))
        AjouterComparaison("Gain annuel total", dernierSansBatterie.GainTotal.ToString("C2"), dernierAvecBatterie.GainTotal.ToString("C2"))
        AjouterComparaison("Autonomie", dernierSansBatterie.Autonomie.ToString("0.0") & " %", dernierAvecBatterie.Autonomie.ToString("0.0") & " %")
    End Sub

    ''' <summary>
    ''' Values go in the order of the three columns: criterion, without battery, with battery.
    ''' </summary>
    Private Sub AjouterComparaison(critere As String, sansBatterie As String, avecBatterie As String)
        grilleComparaison.Rows.Add(critere, sansBatterie, avecBatterie)
    End Sub

    ''' <summary>
    ''' Values are formatted as text here, so the PDF export copies these strings as displayed
    ''' rather than the underlying numbers.
    ''' </summary>
    Private Sub AfficherTableauMensuel(resultat As ResultatSimulation)
        grilleMensuelle.Rows.Clear()

        For Each mois As ResultatMois In resultat.Mois
            grilleMensuelle.Rows.Add(
                mois.Mois,
                mois.Production.ToString("N0"),
                mois.Consommation.ToString("N0"),
                mois.PVDirect.ToString("N0"),
                mois.Batterie.ToString("N0"),
                mois.EDF.ToString("N0"),
                mois.Surplus.ToString("N0"),
                mois.Autonomie.ToString("0.0") & " %"
            )
        Next
    End Sub

    ''' <summary>
    ''' Differences between the scenarios: a positive reduction means the battery lowers grid
    ''' purchase. Maintenance is identical in both gains, so the extra gain reflects only changes in
    ''' savings and resale.
    ''' </summary>
    Private Sub AfficherResumeSimulation()
        Dim gainSupplementaire As Decimal = dernierAvecBatterie.GainTotal - dernierSansBatterie.GainTotal
        Dim reductionEdf As Decimal = dernierSansBatterie.EDF - dernierAvecBatterie.EDF

        ' This text is also copied into the PDF at the end of the monthly page.
        lblAutonomie.Text =
            "SIMULATION ÉNERGÉTIQUE — 12 MOIS PVGIS" & vbCrLf & vbCrLf &
            "Puissance PV simulée : " & nudPuissancePVSimulee.Value.ToString("0.00") & " kWc" & vbCrLf &
            "Configuration batterie : " & ObtenirDetailBatteries() & vbCrLf &
            "Capacité totale : " & ObtenirCapaciteBatterieSimulee().ToString("0.0") & " kWh" & vbCrLf & vbCrLf &
            "SANS BATTERIE : autonomie " & dernierSansBatterie.Autonomie.ToString("0.0") & " %" & vbCrLf &
            "Achat EDF sans batterie : " & dernierSansBatterie.EDF.ToString("N0") & " kWh/an" & vbCrLf & vbCrLf &
            "AVEC BATTERIE : autonomie " & dernierAvecBatterie.Autonomie.ToString("0.0") & " %" & vbCrLf &
            "Énergie fournie par batterie : " & dernierAvecBatterie.Batterie.ToString("N0") & " kWh/an" & vbCrLf &
            "Achat EDF avec batterie : " & dernierAvecBatterie.EDF.ToString("N0") & " kWh/an" & vbCrLf & vbCrLf &
            "Réduction achat EDF grâce à la batterie : " & reductionEdf.ToString("N0") & " kWh/an" & vbCrLf &
            "Gain financier supplémentaire du stockage : " & gainSupplementaire.ToString("C2") & " / an"
    End Sub

    ''' <summary>
    ''' Builds the hidden waiting overlay: a 70-pixel panel painted as a spinner above a message
    ''' label. The timer is created here but only started by AfficherAttente.
    ''' </summary>
    Private Sub CreerPanneauAttente()
        panneauAttente = New Panel()
        panneauAttente.Width = 360
        panneauAttente.Height = 170
        panneauAttente.BackColor = Color.White
        panneauAttente.BorderStyle = BorderStyle.FixedSingle
        panneauAttente.Visible = False

        pnlCercleAttente = New Panel()
        pnlCercleAttente.Width = 70
        pnlCercleAttente.Height = 70
        ' Integer division centres the 70-pixel spinner in the 360-pixel panel at x = 145.
        pnlCercleAttente.Left = (panneauAttente.Width - pnlCercleAttente.Width) \ 2
        pnlCercleAttente.Top = 18
        pnlCercleAttente.BackColor = Color.White
        AddHandler pnlCercleAttente.Paint, AddressOf DessinerCercleAttente

        lblAttente = New Label()
        lblAttente.AutoSize = False
        lblAttente.Left = 15
        lblAttente.Top = 95
        lblAttente.Width = 330
        lblAttente.Height = 55
        lblAttente.TextAlign = ContentAlignment.MiddleCenter
        lblAttente.Font = New System.Drawing.Font(Font.FontFamily, 11.0F, FontStyle.Bold)
        lblAttente.Text = "Patientez, je calcule..."

        timerAttente = New Timer()
        ' 50 ms ticks at 14 degrees each give roughly one full turn every 1.3 seconds.
        timerAttente.Interval = 50
        AddHandler timerAttente.Tick, AddressOf TimerAttente_Tick

        panneauAttente.Controls.Add(pnlCercleAttente)
        panneauAttente.Controls.Add(lblAttente)
        Controls.Add(panneauAttente)
        panneauAttente.BringToFront()
    End Sub

    ''' <summary>
    ''' Draws a grey full ring and a blue 100-degree arc starting at angleAttente, both 6 pixels
    ''' wide, in a 46-pixel circle centred in the panel.
    ''' </summary>
    Private Sub DessinerCercleAttente(sender As Object, e As PaintEventArgs)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        Dim diametre As Integer = 46
        Dim x As Integer = (pnlCercleAttente.Width - diametre) \ 2
        Dim y As Integer = (pnlCercleAttente.Height - diametre) \ 2
        ' Qualified because iTextSharp.text also defines a Rectangle type.
        Dim zone As New System.Drawing.Rectangle(x, y, diametre, diametre)

        Using crayonFond As New Pen(Color.LightGray, 6)
            e.Graphics.DrawEllipse(crayonFond, zone)
        End Using

        Using crayonAnime As New Pen(Color.DodgerBlue, 6)
            crayonAnime.StartCap = LineCap.Round
            crayonAnime.EndCap = LineCap.Round
            e.Graphics.DrawArc(crayonAnime, zone, angleAttente, 100)
        End Using
    End Sub

    ''' <summary>
    ''' Moves the arc 14 degrees, restarts at 0 once it reaches 360, and invalidates the spinner so
    ''' it repaints at the new angle.
    ''' </summary>
    Private Sub TimerAttente_Tick(sender As Object, e As EventArgs)
        angleAttente += 14
        If angleAttente >= 360 Then
            angleAttente = 0
        End If

        If pnlCercleAttente IsNot Nothing Then
            pnlCercleAttente.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Centres the overlay in the client area, restarts the spinner, then forces an immediate
    ''' repaint and DoEvents so the overlay is visible before the caller continues working on the UI
    ''' thread.
    ''' </summary>
    Private Sub AfficherAttente(Optional message As String = "Patientez, je calcule...")
        If panneauAttente Is Nothing Then
            ' Normally already built by ConstruireInterface; this keeps the method usable on its
            ' own.
            CreerPanneauAttente()
        End If

        lblAttente.Text = message
        panneauAttente.Left = (ClientSize.Width - panneauAttente.Width) \ 2
        panneauAttente.Top = (ClientSize.Height - panneauAttente.Height) \ 2
        angleAttente = 0
        panneauAttente.Visible = True
        panneauAttente.BringToFront()
        timerAttente.Start()
        UseWaitCursor = True
        panneauAttente.Refresh()
        pnlCercleAttente.Refresh()
        lblAttente.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Stops the spinner, hides the overlay and resets the cursor; it works even if the overlay or
    ''' timer was never created.
    ''' </summary>
    Private Sub CacherAttente()
        If timerAttente IsNot Nothing Then
            timerAttente.Stop()
        End If

        If panneauAttente IsNot Nothing Then
            panneauAttente.Visible = False
        End If

        UseWaitCursor = False
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Requires a finished simulation and asks for a file name. Page one holds the header and the
    ''' comparison, plus the payback table and verdict when present; page two holds the monthly
    ''' table and the summary text. Every table value is read back from the grids as displayed.
    ''' </summary>
    Private Sub EnregistrerEnPDF(sender As Object, e As EventArgs)
        If grilleMensuelle.Rows.Count = 0 Then
            MessageBox.Show("Effectuez d'abord la simulation.", "PDF", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Using dialogue As New SaveFileDialog()
            dialogue.Filter = "Document PDF (*.pdf)|*.pdf"
            ' The default name carries the current date as year, month and day.
            dialogue.FileName = "Etude_Photovoltaique_" & DateTime.Now.ToString("yyyyMMdd") & ".pdf"

            If dialogue.ShowDialog(Me) <> DialogResult.OK Then
                Return
            End If

            ' Kept outside Try so that a failure can release the file.
            Dim flux As FileStream = Nothing
            Try
                AfficherAttente("Patientez, création du PDF...")

                ' A4 with 25-point margins on every side.
                Dim document As New Document(PageSize.A4, 25, 25, 25, 25)
                flux = New FileStream(dialogue.FileName, FileMode.Create)
                ' Binds the document to the stream; content added after Open is written to the
                ' file.
                PdfWriter.GetInstance(document, flux)
                document.Open()

                ' These are iTextSharp fonts: 15- and 11-point bold for titles, 7-point bold for
                ' table headers and for label text copied from the form, and 7-point regular for
                ' cells.
                Dim policeTitre As Font = FontFactory.GetFont("Helvetica-Bold", 15)
                Dim policeSection As Font = FontFactory.GetFont("Helvetica-Bold", 11)
                Dim policeTableau As Font = FontFactory.GetFont("Helvetica-Bold", 7)
                Dim policeTexte As Font = FontFactory.GetFont("Helvetica", 7)

                document.Add(New Paragraph("ÉTUDE PHOTOVOLTAÏQUE", policeTitre))
                document.Add(New Paragraph("Date : " & DateTime.Now.ToString("dd/MM/yyyy HH:mm"), policeTexte))
                document.Add(New Paragraph("Puissance PV simulée : " & nudPuissancePVSimulee.Value.ToString("0.00") & " kWc", policeTexte))
                document.Add(New Paragraph("Batteries : " & ObtenirDetailBatteries() & " — capacité : " & ObtenirCapaciteBatterieSimulee().ToString("0.0") & " kWh", policeTexte))
                document.Add(New Paragraph(" ", policeTexte))

                document.Add(New Paragraph("COMPARAISON ANNUELLE", policeSection))
                Dim tableauComparaison As New PdfPTable(3)
                tableauComparaison.WidthPercentage = 100
                ' Relative widths: the criterion column gets 44 % and each scenario 28 %.
                tableauComparaison.SetWidths(New Single() {44, 28, 28})
                AjouterCelluleEntetePDF(tableauComparaison, "Critère", policeTableau)
                AjouterCelluleEntetePDF(tableauComparaison, "Sans batterie", policeTableau)
                AjouterCelluleEntetePDF(tableauComparaison, "Avec batterie", policeTableau)

                For Each ligne As DataGridViewRow In grilleComparaison.Rows
                    ' IsNewRow marks the grid's blank input row, which is never exported.
                    If ligne.IsNewRow Then Continue For
                    AjouterCelluleNormalePDF(tableauComparaison, ValeurCellulePDF(ligne, "Critere"), policeTexte)
                    AjouterCelluleNormalePDF(tableauComparaison, ValeurCellulePDF(ligne, "SansBatterie"), policeTexte)
                    AjouterCelluleNormalePDF(tableauComparaison, ValeurCellulePDF(ligne, "AvecBatterie"), policeTexte)
                Next

                document.Add(tableauComparaison)
                document.Add(New Paragraph(" ", policeTexte))

                ' The payback section appears only after CalculerAmortissement has filled its
                ' grid.
                If grille.Rows.Count > 0 Then
                    document.Add(New Paragraph("TABLEAU D'AMORTISSEMENT", policeSection))
                    Dim tableauAmortissement As New PdfPTable(6)
                    tableauAmortissement.WidthPercentage = 100
                    AjouterCelluleEntetePDF(tableauAmortissement, "Année", policeTableau)
                    AjouterCelluleEntetePDF(tableauAmortissement, "Production", policeTableau)
                    AjouterCelluleEntetePDF(tableauAmortissement, "Prix kWh", policeTableau)
                    AjouterCelluleEntetePDF(tableauAmortissement, "Gain annuel", policeTableau)
                    AjouterCelluleEntetePDF(tableauAmortissement, "Cumul", policeTableau)
                    AjouterCelluleEntetePDF(tableauAmortissement, "Reste", policeTableau)

                    For Each ligne As DataGridViewRow In grille.Rows
                        If ligne.IsNewRow Then Continue For
                        AjouterCelluleNormalePDF(tableauAmortissement, ValeurCellulePDF(ligne, "Annee"), policeTexte)
                        AjouterCelluleNormalePDF(tableauAmortissement, ValeurCellulePDF(ligne, "Production"), policeTexte)
                        AjouterCelluleNormalePDF(tableauAmortissement, ValeurCellulePDF(ligne, "PrixKWh"), policeTexte)
                        AjouterCelluleNormalePDF(tableauAmortissement, ValeurCellulePDF(ligne, "Gain"), policeTexte)
                        AjouterCelluleNormalePDF(tableauAmortissement, ValeurCellulePDF(ligne, "Cumul"), policeTexte)
                        AjouterCelluleNormalePDF(tableauAmortissement, ValeurCellulePDF(ligne, "Reste"), policeTexte)
                    Next

                    document.Add(tableauAmortissement)
                    ' Places the payback verdict text below the table.
                    document.Add(New Paragraph(lblResume.Text, policeTableau))
                End If

                ' The monthly simulation always starts on a new page.
                document.NewPage()

                document.Add(New Paragraph("SIMULATION MENSUELLE PVGIS", policeSection))

                Dim tableauMois As New PdfPTable(8)
                tableauMois.WidthPercentage = 100
                AjouterCelluleEntetePDF(tableauMois, "Mois", policeTableau)
                AjouterCelluleEntetePDF(tableauMois, "PV", policeTableau)
                AjouterCelluleEntetePDF(tableauMois, "Conso.", policeTableau)
                AjouterCelluleEntetePDF(tableauMois, "Direct", policeTableau)
                AjouterCelluleEntetePDF(tableauMois, "Batterie", policeTableau)
                AjouterCelluleEntetePDF(tableauMois, "EDF", policeTableau)
                AjouterCelluleEntetePDF(tableauMois, "Surplus", policeTableau)
                AjouterCelluleEntetePDF(tableauMois, "Autonomie", policeTableau)

                For Each ligne As DataGridViewRow In grilleMensuelle.Rows
                    If ligne.IsNewRow Then Continue For
                    AjouterCelluleNormalePDF(tableauMois, ValeurCellulePDF(ligne, "Mois"), policeTexte)
                    AjouterCelluleNormalePDF(tableauMois, ValeurCellulePDF(ligne, "ProdMois"), policeTexte)
                    AjouterCelluleNormalePDF(tableauMois, ValeurCellulePDF(ligne, "ConsoMois"), policeTexte)
                    AjouterCelluleNormalePDF(tableauMois, ValeurCellulePDF(ligne, "DirectMois"), policeTexte)
                    AjouterCelluleNormalePDF(tableauMois, ValeurCellulePDF(ligne, "BatterieMois"), policeTexte)
                    AjouterCelluleNormalePDF(tableauMois, ValeurCellulePDF(ligne, "ReseauMois"), policeTexte)
                    AjouterCelluleNormalePDF(tableauMois, ValeurCellulePDF(ligne, "SurplusMois"), policeTexte)
                    AjouterCelluleNormalePDF(tableauMois, ValeurCellulePDF(ligne, "AutonomieMois"), policeTexte)
                Next

                document.Add(tableauMois)
                document.Add(New Paragraph(" ", policeTexte))
                document.Add(New Paragraph(lblAutonomie.Text, policeTableau))
                ' Closing the document completes the PDF; the success message below is reached
                ' only after that step.
                document.Close()

                CacherAttente()
                MessageBox.Show("PDF enregistré avec succès :" & Environment.NewLine & dialogue.FileName, "PDF", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' The waiting panel is hidden before the error message so it does not cover the
                ' dialog. Closing the stream unlocks the half-written file.
                If flux IsNot Nothing Then flux.Dispose()
                CacherAttente()
                MessageBox.Show("Impossible de créer le PDF :" & vbCrLf & ex.Message, "PDF", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Header cell: centred, with 4 points of padding on a light grey background.
    ''' </summary>
    Private Sub AjouterCelluleEntetePDF(tableau As PdfPTable, texte As String, police As Font)
        Dim cellule As New PdfPCell(New Phrase(texte, police))
        cellule.HorizontalAlignment = Element.ALIGN_CENTER
        cellule.VerticalAlignment = Element.ALIGN_MIDDLE
        cellule.Padding = 4
        cellule.BackgroundColor = New BaseColor(220, 220, 220)
        tableau.AddCell(cellule)
    End Sub

    ''' <summary>
    ''' Body cell: centred, with 3 points of padding and no background.
    ''' </summary>
    Private Sub AjouterCelluleNormalePDF(tableau As PdfPTable, texte As String, police As Font)
        Dim cellule As New PdfPCell(New Phrase(texte, police))
        cellule.HorizontalAlignment = Element.ALIGN_CENTER
        cellule.VerticalAlignment = Element.ALIGN_MIDDLE
        cellule.Padding = 3
        tableau.AddCell(cellule)
    End Sub

    ''' <summary>
    ''' Reads a cell by column name and returns an empty string for a missing row or an empty cell,
    ''' so unfilled cells export as blanks.
    ''' </summary>
    Private Function ValeurCellulePDF(ligne As DataGridViewRow, nomColonne As String) As String
        If ligne Is Nothing Then Return ""
        If ligne.Cells(nomColonne).Value Is Nothing Then Return ""

        Return ligne.Cells(nomColonne).Value.ToString()
    End Function

    ''' <summary>
    ''' Runs when the form first appears, after the caller has set the public properties. It raises
    ''' the initialisation flag, fills labels and inputs from those properties, and refreshes the
    ''' bill and battery labels directly. Only after lowering the flag does it run one automatic
    ''' simulation, so the handlers triggered by these assignments never compute with half-set
    ''' values.
    ''' </summary>
    Private Sub Form7_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim batterie As String = "Aucune"

        initialisationEnCours = True

        If CapaciteBatterieKWh > 0D Then
            ' "0.##" drops trailing zeros: 10 shows as "10" and 7.5 as "7.5".
            batterie = CapaciteBatterieKWh.ToString("0.##") & " kWh"
        End If

        lblProduction.Text = "Production annuelle PVGIS : " & ProductionAnnuelleKWh.ToString("N0") & " kWh — Batterie du devis : " & batterie
        lblBatterieDevis.Text = "Capacité batterie actuellement prévue au devis : " & batterie

        If PuissancePVGISReferenceKW > 0D Then
            lblPuissanceReference.Text = "Puissance ayant servi au calcul PVGIS : " & PuissancePVGISReferenceKW.ToString("0.00") & " kWc"

            ' Copied only when it lies within the input's 0.1–1000 range, because assigning
            ' outside that range would throw; otherwise the default 6 kWc stays.
            If PuissancePVGISReferenceKW >= nudPuissancePVSimulee.Minimum AndAlso Me.PuissancePVGISReferenceKW <= Me.nudPuissancePVSimulee.Maximum Then
                nudPuissancePVSimulee.Value = PuissancePVGISReferenceKW
            End If
        Else
            lblPuissanceReference.Text = "Puissance PVGIS de référence : non disponible"
        End If

        Me.InitialiserBatteriesDepuisDevis()

        ' An investment of zero or above the 1,000,000 maximum leaves the input at 0, which
        ' CalculerAmortissement refuses.
        If InvestissementInitialTTC > 0D AndAlso InvestissementInitialTTC <= Me.nudInvestissement.Maximum Then
            nudInvestissement.Value = InvestissementInitialTTC
        End If

        ' Called directly because the handlers only run their recalculation part once the flag is
        ' cleared; this brings both label groups in line with the values just set.
        MiseAJourInformationsEDF(Nothing, EventArgs.Empty)
        BatterieSimulationChangee(Nothing, EventArgs.Empty)

        initialisationEnCours = False

        ' First simulation; it does nothing visible beyond a hint if consumption is zero or the
        ' monthly values are missing.
        RecalculerSimulationAutomatique()
    End Sub

    ''' <summary>
    ''' Values for one month in kWh, with autonomy as a percentage from 0 to 100.
    ''' </summary>
    Private Class ResultatMois
        Public Mois As String
        Public Production As Decimal
        Public Consommation As Decimal
        Public PVDirect As Decimal
        Public Batterie As Decimal
        Public EDF As Decimal
        Public Surplus As Decimal
        Public Autonomie As Decimal
    End Class

    ''' <summary>
    ''' Yearly totals in kWh, autonomy in percent, money values in the unit of the price inputs
    ''' (GainTotal already net of maintenance), plus the twelve monthly records in calendar order.
    ''' </summary>
    Private Class ResultatSimulation
        Public Production As Decimal
        Public Consommation As Decimal
        Public PVDirect As Decimal
        Public Batterie As Decimal
        Public EDF As Decimal
        Public Surplus As Decimal
        Public Autonomie As Decimal
        Public EconomieEDF As Decimal
        Public RachatSurplus As Decimal
        Public CoutEDFRestant As Decimal
        Public CoutEDFRestantAvecAbonnement As Decimal
        Public GainTotal As Decimal
        ''' <summary>
        ''' Initialised per instance, so each simulation starts with an empty month list.
        ''' </summary>
        Public Mois As New List(Of ResultatMois)()
    End Class

    ''' <summary>
    ''' Async so that awaiting the short delay lets the overlay and spinner paint before the
    ''' calculation, which itself runs on the UI thread. Missing consumption or monthly values are
    ''' reported in message boxes, and Finally hides the overlay on every exit, including these
    ''' early returns and errors.
    ''' </summary>
    Private Async Sub SimulerAutonomie(sender As Object, e As EventArgs)
        Try
            AfficherAttente("Patientez, je calcule...")
            ' A 250 ms pause that only lets the spinner be seen; it does not wait for any work.
            Await Task.Delay(250)

            If Me.nudConsommationEDF.Value <= 0D Then
                MessageBox.Show("Veuillez renseigner la consommation annuelle EDF.", "Simulation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            If Not Me.ProductionsMensuellesDisponibles() Then
                MessageBox.Show("Les 12 productions mensuelles PVGIS ne sont pas disponibles." & vbCrLf & "Retournez dans Form6 et lancez le calcul PVGIS.", "PVGIS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Me.CalculerEtAfficherSimulation()
        Catch ex As Exception
            MessageBox.Show("Erreur pendant la simulation :" & vbCrLf & ex.Message, "Simulation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            CacherAttente()
        End Try

    End Sub

    ''' <summary>
    ''' Validates the investment, consumption and monthly data, reruns both scenarios, then builds
    ''' one payback row per year from the battery scenario with a rising kWh price. The verdict
    ''' names the first year whose cumulative gain reaches the investment, and Finally hides the
    ''' overlay on every exit.
    ''' </summary>
    Private Async Sub CalculerAmortissement(sender As Object, e As EventArgs)
        Try
            AfficherAttente("Patientez, je calcule l'amortissement...")
            Await Task.Delay(200)

            If Me.nudInvestissement.Value <= 0D Then
                MessageBox.Show("Saisissez le montant TTC de l'installation.", "Amortissement", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            If Me.nudConsommationEDF.Value <= 0D Then
                MessageBox.Show("Renseignez la consommation annuelle EDF.", "Amortissement", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            If Not Me.ProductionsMensuellesDisponibles() Then
                MessageBox.Show("Les données mensuelles PVGIS ne sont pas disponibles.", "Amortissement", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Me.CalculerEtAfficherSimulation()

            ' Inputs are read once before the loop, so every year uses the same quantities and
            ' only the purchase price changes.
            Dim investissement As Decimal = nudInvestissement.Value
            Dim prixKWh As Decimal = Me.PrixKWhUtilise()
            Dim hausse As Decimal = Me.nudHaussePrix.Value / 100D
            Dim prixRevente As Decimal = Me.nudPrixRevente.Value
            Dim entretien As Decimal = Me.nudEntretien.Value
            ' Duration is a whole number of years between 1 and 40.
            Dim duree As Integer = Convert.ToInt32(Me.nudDuree.Value)
            Dim cumul As Decimal = 0D
            Dim anneeAmortissement As Integer = 0
            Me.grille.Rows.Clear()

            For annee As Integer = 1 To duree
                ' Price grows geometrically from year 1: 0.25 per kWh with 2 % gives 0.25 in year
                ' 1, 0.255 in year 2 and 0.2601 in year 3.
                Dim facteurHausse As Decimal = (1D + hausse) ^ (annee - 1)
                Dim prixAnnee As Decimal = prixKWh * facteurHausse

                ' Le suivi financier de l'installation reprend le scénario complet
                ' calculé précédemment avec batteries.
                Dim economieEDF As Decimal = (Me.dernierAvecBatterie.Consommation - Me.dernierAvecBatterie.EDF) * prixAnnee
                ' The resale price stays flat across years; only the purchase price rises.
                Dim rachatSurplus As Decimal = Me.dernierAvecBatterie.Surplus * prixRevente
                ' The same maintenance amount is deducted every year.
                Dim gainAnnuel As Decimal = economieEDF + rachatSurplus - entretien
                cumul += gainAnnuel

                ' Set once, at the first year the running total reaches the investment, and kept
                ' after that; with 10,000 invested and a flat 900 gained each year, year 12 is the
                ' first where 10,800 ≥ 10,000.
                If anneeAmortissement = 0 AndAlso cumul >= investissement Then
                    anneeAmortissement = annee
                End If

                ' The remaining amount is shown as zero once paid back rather than as a negative
                ' value.
                Dim reste As Decimal = investissement - cumul

                If reste < 0D Then
                    reste = 0D
                End If

                ' The production column repeats the battery scenario's yearly total in every row.
                Me.grille.Rows.Add(
                    annee.ToString(),
                    Me.dernierAvecBatterie.Production.ToString("N0"),
                    prixAnnee.ToString("0.000"),
                    gainAnnuel.ToString("C2"),
                    cumul.ToString("C2"),
                    reste.ToString("C2")
                )
            Next

            ' The cumulative total in the verdict is the one after the full study period, not at
            ' the payback year.
            If anneeAmortissement > 0 Then
                Me.lblResume.Text =
                    "Installation amortie au cours de la " & anneeAmortissement.ToString() & "e année. Cumul après " & duree.ToString() & " ans : " & cumul.ToString("C2")
            Else
                ' The remaining amount is recomputed from the final total and floored at zero,
                ' matching the last row's "Reste" column.
                Me.lblResume.Text =
                    "Installation non amortie après " & duree.ToString() & " ans. Cumul : " & cumul.ToString("C2") & " — Reste : " & Math.Max(0D, investissement - cumul).ToString("C2")
            End If
        Catch ex As Exception
            MessageBox.Show("Erreur pendant le calcul de l'amortissement :" & vbCrLf & ex.Message, "Amortissement", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            CacherAttente()
        End Try

    End Sub


End Class
