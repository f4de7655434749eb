<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.NudPuissance = New System.Windows.Forms.NumericUpDown()
        Me.LblProductivite = New System.Windows.Forms.Label()
        Me.BtnCalculerPVGIS = New System.Windows.Forms.Button()
        Me.TxtLatitude = New System.Windows.Forms.TextBox()
        Me.TxtLongitude = New System.Windows.Forms.TextBox()
        Me.NudInclinaison = New System.Windows.Forms.NumericUpDown()
        Me.NudOrientation = New System.Windows.Forms.NumericUpDown()
        Me.NudPertes = New System.Windows.Forms.NumericUpDown()
        Me.LblProductionAnnuelle = New System.Windows.Forms.Label()
        Me.LblEtat = New System.Windows.Forms.Label()
        Me.TxtResultatsMensuels = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtRechercheLieu = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BtnRechercherLieu = New System.Windows.Forms.Button()
        Me.LblAdresseTrouvee = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.WebViewCarte = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.LblOrientationTexte = New System.Windows.Forms.Label()
        Me.BtnCalculerDepuisCarte = New System.Windows.Forms.Button()
        Me.BtnOuvrirForm7 = New System.Windows.Forms.Button()
        Me.PnlMireOrientation = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.NudPuissance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudInclinaison, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudPertes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebViewCarte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NudPuissance
        '
        Me.NudPuissance.Location = New System.Drawing.Point(215, 250)
        Me.NudPuissance.Name = "NudPuissance"
        Me.NudPuissance.Size = New System.Drawing.Size(120, 31)
        Me.NudPuissance.TabIndex = 1
        '
        'LblProductivite
        '
        Me.LblProductivite.AutoSize = True
        Me.LblProductivite.Location = New System.Drawing.Point(201, 406)
        Me.LblProductivite.Name = "LblProductivite"
        Me.LblProductivite.Size = New System.Drawing.Size(154, 25)
        Me.LblProductivite.TabIndex = 3
        Me.LblProductivite.Text = "LblProductivite"
        '
        'BtnCalculerPVGIS
        '
        Me.BtnCalculerPVGIS.Location = New System.Drawing.Point(1309, 12)
        Me.BtnCalculerPVGIS.Name = "BtnCalculerPVGIS"
        Me.BtnCalculerPVGIS.Size = New System.Drawing.Size(177, 52)
        Me.BtnCalculerPVGIS.TabIndex = 5
        Me.BtnCalculerPVGIS.Text = "Calculer PVGIS"
        Me.BtnCalculerPVGIS.UseVisualStyleBackColor = True
        '
        'TxtLatitude
        '
        Me.TxtLatitude.Location = New System.Drawing.Point(139, 40)
        Me.TxtLatitude.Name = "TxtLatitude"
        Me.TxtLatitude.Size = New System.Drawing.Size(100, 31)
        Me.TxtLatitude.TabIndex = 6
        '
        'TxtLongitude
        '
        Me.TxtLongitude.Location = New System.Drawing.Point(139, 81)
        Me.TxtLongitude.Name = "TxtLongitude"
        Me.TxtLongitude.Size = New System.Drawing.Size(100, 31)
        Me.TxtLongitude.TabIndex = 7
        '
        'NudInclinaison
        '
        Me.NudInclinaison.Location = New System.Drawing.Point(215, 324)
        Me.NudInclinaison.Name = "NudInclinaison"
        Me.NudInclinaison.Size = New System.Drawing.Size(120, 31)
        Me.NudInclinaison.TabIndex = 8
        '
        'NudOrientation
        '
        Me.NudOrientation.Location = New System.Drawing.Point(215, 475)
        Me.NudOrientation.Name = "NudOrientation"
        Me.NudOrientation.Size = New System.Drawing.Size(120, 31)
        Me.NudOrientation.TabIndex = 9
        '
        'NudPertes
        '
        Me.NudPertes.Location = New System.Drawing.Point(215, 287)
        Me.NudPertes.Name = "NudPertes"
        Me.NudPertes.Size = New System.Drawing.Size(120, 31)
        Me.NudPertes.TabIndex = 10
        '
        'LblProductionAnnuelle
        '
        Me.LblProductionAnnuelle.AutoSize = True
        Me.LblProductionAnnuelle.Location = New System.Drawing.Point(278, 367)
        Me.LblProductionAnnuelle.Name = "LblProductionAnnuelle"
        Me.LblProductionAnnuelle.Size = New System.Drawing.Size(77, 25)
        Me.LblProductionAnnuelle.TabIndex = 11
        Me.LblProductionAnnuelle.Text = "Label1"
        '
        'LblEtat
        '
        Me.LblEtat.AutoSize = True
        Me.LblEtat.Location = New System.Drawing.Point(131, 437)
        Me.LblEtat.Name = "LblEtat"
        Me.LblEtat.Size = New System.Drawing.Size(77, 25)
        Me.LblEtat.TabIndex = 12
        Me.LblEtat.Text = "Label1"
        '
        'TxtResultatsMensuels
        '
        Me.TxtResultatsMensuels.Location = New System.Drawing.Point(56, 718)
        Me.TxtResultatsMensuels.Multiline = True
        Me.TxtResultatsMensuels.Name = "TxtResultatsMensuels"
        Me.TxtResultatsMensuels.Size = New System.Drawing.Size(446, 473)
        Me.TxtResultatsMensuels.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 25)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Latitude"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 25)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Longitude"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(51, 255)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 25)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Puissance"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(51, 330)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 25)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Inclinaison"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(51, 475)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 25)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Orientation"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(51, 293)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 25)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Pertes"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(51, 367)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 25)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Production Annuelle"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(51, 406)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 25)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Productivité"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(49, 437)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 25)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Etat"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(55, 690)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(201, 25)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Resultats Mensuels"
        '
        'TxtRechercheLieu
        '
        Me.TxtRechercheLieu.Location = New System.Drawing.Point(464, 46)
        Me.TxtRechercheLieu.Name = "TxtRechercheLieu"
        Me.TxtRechercheLieu.Size = New System.Drawing.Size(808, 31)
        Me.TxtRechercheLieu.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(268, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(163, 25)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Recherche Lieu"
        '
        'BtnRechercherLieu
        '
        Me.BtnRechercherLieu.Location = New System.Drawing.Point(1278, 38)
        Me.BtnRechercherLieu.Name = "BtnRechercherLieu"
        Me.BtnRechercherLieu.Size = New System.Drawing.Size(193, 47)
        Me.BtnRechercherLieu.TabIndex = 26
        Me.BtnRechercherLieu.Text = "Rechercher Lieu"
        Me.BtnRechercherLieu.UseVisualStyleBackColor = True
        '
        'LblAdresseTrouvee
        '
        Me.LblAdresseTrouvee.AutoSize = True
        Me.LblAdresseTrouvee.Location = New System.Drawing.Point(464, 119)
        Me.LblAdresseTrouvee.Name = "LblAdresseTrouvee"
        Me.LblAdresseTrouvee.Size = New System.Drawing.Size(89, 25)
        Me.LblAdresseTrouvee.TabIndex = 27
        Me.LblAdresseTrouvee.Text = "Label12"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(464, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(190, 25)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Rechercher la ville"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(464, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(301, 25)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Ville, code postal ou adresse :"
        '
        'WebViewCarte
        '
        Me.WebViewCarte.AllowExternalDrop = True
        Me.WebViewCarte.CreationProperties = Nothing
        Me.WebViewCarte.DefaultBackgroundColor = System.Drawing.Color.White
        Me.WebViewCarte.Location = New System.Drawing.Point(582, 246)
        Me.WebViewCarte.Name = "WebViewCarte"
        Me.WebViewCarte.Size = New System.Drawing.Size(1477, 945)
        Me.WebViewCarte.TabIndex = 31
        Me.WebViewCarte.ZoomFactor = 1.0R
        '
        'LblOrientationTexte
        '
        Me.LblOrientationTexte.AutoSize = True
        Me.LblOrientationTexte.Location = New System.Drawing.Point(51, 514)
        Me.LblOrientationTexte.Name = "LblOrientationTexte"
        Me.LblOrientationTexte.Size = New System.Drawing.Size(89, 25)
        Me.LblOrientationTexte.TabIndex = 32
        Me.LblOrientationTexte.Text = "Label15"
        '
        'BtnCalculerDepuisCarte
        '
        Me.BtnCalculerDepuisCarte.Location = New System.Drawing.Point(1499, 12)
        Me.BtnCalculerDepuisCarte.Name = "BtnCalculerDepuisCarte"
        Me.BtnCalculerDepuisCarte.Size = New System.Drawing.Size(300, 52)
        Me.BtnCalculerDepuisCarte.TabIndex = 33
        Me.BtnCalculerDepuisCarte.Text = "Calculer Depuis Carte"
        Me.BtnCalculerDepuisCarte.UseVisualStyleBackColor = True
        '
        'BtnOuvrirForm7
        '
        Me.BtnOuvrirForm7.Location = New System.Drawing.Point(1820, 12)
        Me.BtnOuvrirForm7.Name = "BtnOuvrirForm7"
        Me.BtnOuvrirForm7.Size = New System.Drawing.Size(212, 52)
        Me.BtnOuvrirForm7.TabIndex = 34
        Me.BtnOuvrirForm7.Text = "Amortissement"
        Me.BtnOuvrirForm7.UseVisualStyleBackColor = True
        '
        'PnlMireOrientation
        '
        Me.PnlMireOrientation.BackColor = System.Drawing.Color.White
        Me.PnlMireOrientation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlMireOrientation.Location = New System.Drawing.Point(360, 475)
        Me.PnlMireOrientation.Name = "PnlMireOrientation"
        Me.PnlMireOrientation.Size = New System.Drawing.Size(216, 227)
        Me.PnlMireOrientation.TabIndex = 35
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Controls.Add(Me.TxtLatitude)
        Me.GroupBox1.Controls.Add(Me.TxtLongitude)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtRechercheLieu)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.BtnRechercherLieu)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.LblAdresseTrouvee)
        Me.GroupBox1.Location = New System.Drawing.Point(31, 73)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(2028, 167)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(2088, 1240)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PnlMireOrientation)
        Me.Controls.Add(Me.BtnOuvrirForm7)
        Me.Controls.Add(Me.BtnCalculerDepuisCarte)
        Me.Controls.Add(Me.LblOrientationTexte)
        Me.Controls.Add(Me.WebViewCarte)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtResultatsMensuels)
        Me.Controls.Add(Me.LblEtat)
        Me.Controls.Add(Me.LblProductionAnnuelle)
        Me.Controls.Add(Me.NudPertes)
        Me.Controls.Add(Me.NudOrientation)
        Me.Controls.Add(Me.NudInclinaison)
        Me.Controls.Add(Me.BtnCalculerPVGIS)
        Me.Controls.Add(Me.LblProductivite)
        Me.Controls.Add(Me.NudPuissance)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form6"
        Me.Text = "SolteNor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.NudPuissance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudInclinaison, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudPertes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebViewCarte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NudPuissance As NumericUpDown
    Friend WithEvents LblProductivite As Label
    Friend WithEvents BtnCalculerPVGIS As Button
    Friend WithEvents TxtLatitude As TextBox
    Friend WithEvents TxtLongitude As TextBox
    Friend WithEvents NudInclinaison As NumericUpDown
    Friend WithEvents NudOrientation As NumericUpDown
    Friend WithEvents NudPertes As NumericUpDown
    Friend WithEvents LblProductionAnnuelle As Label
    Friend WithEvents LblEtat As Label
    Friend WithEvents TxtResultatsMensuels As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtRechercheLieu As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents BtnRechercherLieu As Button
    Friend WithEvents LblAdresseTrouvee As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents WebViewCarte As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents LblOrientationTexte As Label
    Friend WithEvents BtnCalculerDepuisCarte As Button
    Friend WithEvents BtnOuvrirForm7 As Button
    Friend WithEvents PnlMireOrientation As Panel
    Friend WithEvents GroupBox1 As GroupBox
End Class
