Public Partial Class Form1
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ComboBoxKitSolaire = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.labelboxPuissanceBatterie = New System.Windows.Forms.Label()
        Me.labelboxPuissancePanneauSolaire = New System.Windows.Forms.Label()
        Me.labelboxPuissanceOnduleur = New System.Windows.Forms.Label()
        Me.labelboxCoffretPvPrixHt = New System.Windows.Forms.Label()
        Me.labelboxCoffretBatteriePrixHt = New System.Windows.Forms.Label()
        Me.labelboxCoffretAcPrixHt = New System.Windows.Forms.Label()
        Me.labelboxBatteriePrixHt = New System.Windows.Forms.Label()
        Me.labelboxPanneauxSolairePrixHt = New System.Windows.Forms.Label()
        Me.labelboxOnduleurPrixHt = New System.Windows.Forms.Label()
        Me.comboboxQteCoffretPv = New System.Windows.Forms.ComboBox()
        Me.comboboxQtePanneauxSolaire = New System.Windows.Forms.ComboBox()
        Me.comboboxQteCoffretBatterie = New System.Windows.Forms.ComboBox()
        Me.comboboxCoffretPv = New System.Windows.Forms.ComboBox()
        Me.comboboxQteBatterie = New System.Windows.Forms.ComboBox()
        Me.comboboxQteCoffretAc = New System.Windows.Forms.ComboBox()
        Me.comboboxQteOnduleur = New System.Windows.Forms.ComboBox()
        Me.comboboxCoffretBatterie = New System.Windows.Forms.ComboBox()
        Me.comboboxBatterie = New System.Windows.Forms.ComboBox()
        Me.comboboxPanneauSolaire = New System.Windows.Forms.ComboBox()
        Me.comboboxOnduleur = New System.Windows.Forms.ComboBox()
        Me.comboboxCoffretAc = New System.Windows.Forms.ComboBox()
        Me.BtnAPropos = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.labelBoxPrixDeLaPrestationElectricite = New System.Windows.Forms.Label()
        Me.labelboxGestionLogistique = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.labelboxTotalTTC = New System.Windows.Forms.Label()
        Me.labelboxMontantTva = New System.Windows.Forms.Label()
        Me.comboboxTauxTva = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.labelBoxPrixDeLaPrestationPoseur = New System.Windows.Forms.Label()
        Me.labelboxTotalHt = New System.Windows.Forms.Label()
        Me.LabelTitreGestionLogistique = New System.Windows.Forms.Label()
        Me.boutonSauvegarder = New System.Windows.Forms.Button()
        Me.labelboxNom = New System.Windows.Forms.Label()
        Me.labelboxPrenom = New System.Windows.Forms.Label()
        Me.labelboxAdresse = New System.Windows.Forms.Label()
        Me.labelboxCodePostal = New System.Windows.Forms.Label()
        Me.labelboxVille = New System.Windows.Forms.Label()
        Me.labelboxTelephoneFixe = New System.Windows.Forms.Label()
        Me.labelboxTelephoneMobile = New System.Windows.Forms.Label()
        Me.labelboxMail = New System.Windows.Forms.Label()
        Me.boutonCharger = New System.Windows.Forms.Button()
        Me.boutonCreerPDF = New System.Windows.Forms.Button()
        Me.boutonOuvrirForm2 = New System.Windows.Forms.Button()
        Me.TextBoxNom = New System.Windows.Forms.TextBox()
        Me.TextBoxPrenom = New System.Windows.Forms.TextBox()
        Me.TextBoxAdresse = New System.Windows.Forms.TextBox()
        Me.TextBoxCodePostal = New System.Windows.Forms.TextBox()
        Me.TextBoxVille = New System.Windows.Forms.TextBox()
        Me.TextBoxTelephoneFixe = New System.Windows.Forms.TextBox()
        Me.TextBoxTelephoneMobile = New System.Windows.Forms.TextBox()
        Me.TextBoxMail = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BoutonEffacerClient = New System.Windows.Forms.Button()
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.BoutonOuvrirForm6 = New System.Windows.Forms.Button()
        Me.BoutonQuitter = New System.Windows.Forms.Button()
        Me.boutonOuvrirForm3 = New System.Windows.Forms.Button()
        Me.BoutonOuvrirForm4 = New System.Windows.Forms.Button()
        Me.BoutonDeblocage = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LabelSurfaceResultat = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxSurfaceToiture = New System.Windows.Forms.TextBox()
        Me.LabelDistanceEntreEdfDistribution = New System.Windows.Forms.Label()
        Me.LabelDisjoncteurMonoTriphase = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LabelAmperageDisjoncteur = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LabelDistanceEdfPhotovoltaique = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.labelboxPrixCableHt3G16 = New System.Windows.Forms.Label()
        Me.labelboxPrixDeLaPrestationElectrique = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.labelboxPrixCableHt = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxLongeur3g25 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.labelboxPrixCableHt3G25 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelBoxJourRestant = New System.Windows.Forms.Label()
        Me.LabelBoxAdresseIpPublique = New System.Windows.Forms.Label()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxServeur = New System.Windows.Forms.TextBox()
        Me.TextBoxBaseDeDonne = New System.Windows.Forms.TextBox()
        Me.TextBoxTable = New System.Windows.Forms.TextBox()
        Me.TextBoxIp = New System.Windows.Forms.TextBox()
        Me.TextBoxDateDeConnexion = New System.Windows.Forms.TextBox()
        Me.TextBoxHeureDeConnexion = New System.Windows.Forms.TextBox()
        Me.TextBoxAutorisation = New System.Windows.Forms.TextBox()
        Me.BoutonOuvrirForm5 = New System.Windows.Forms.Button()
        Me.CheckBoxPrestationPoseurPanneauxSolaire = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPrestationInstallationElectrique = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBoxTvaPoseur = New System.Windows.Forms.ComboBox()
        Me.ComboBoxTvaElectricien = New System.Windows.Forms.ComboBox()
        Me.ComboBoxTvaDistributeur = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxKitSolaire
        '
        Me.ComboBoxKitSolaire.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxKitSolaire.FormattingEnabled = True
        Me.ComboBoxKitSolaire.Location = New System.Drawing.Point(22, 44)
        Me.ComboBoxKitSolaire.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxKitSolaire.Name = "ComboBoxKitSolaire"
        Me.ComboBoxKitSolaire.Size = New System.Drawing.Size(336, 39)
        Me.ComboBoxKitSolaire.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox1.Controls.Add(Me.ComboBoxKitSolaire)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 412)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(388, 117)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kit Photovoltaiue ou SAV"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.labelboxPuissanceBatterie)
        Me.GroupBox2.Controls.Add(Me.labelboxPuissancePanneauSolaire)
        Me.GroupBox2.Controls.Add(Me.labelboxPuissanceOnduleur)
        Me.GroupBox2.Controls.Add(Me.labelboxCoffretPvPrixHt)
        Me.GroupBox2.Controls.Add(Me.labelboxCoffretBatteriePrixHt)
        Me.GroupBox2.Controls.Add(Me.labelboxCoffretAcPrixHt)
        Me.GroupBox2.Controls.Add(Me.labelboxBatteriePrixHt)
        Me.GroupBox2.Controls.Add(Me.labelboxPanneauxSolairePrixHt)
        Me.GroupBox2.Controls.Add(Me.labelboxOnduleurPrixHt)
        Me.GroupBox2.Controls.Add(Me.comboboxQteCoffretPv)
        Me.GroupBox2.Controls.Add(Me.comboboxQtePanneauxSolaire)
        Me.GroupBox2.Controls.Add(Me.comboboxQteCoffretBatterie)
        Me.GroupBox2.Controls.Add(Me.comboboxCoffretPv)
        Me.GroupBox2.Controls.Add(Me.comboboxQteBatterie)
        Me.GroupBox2.Controls.Add(Me.comboboxQteCoffretAc)
        Me.GroupBox2.Controls.Add(Me.comboboxQteOnduleur)
        Me.GroupBox2.Controls.Add(Me.comboboxCoffretBatterie)
        Me.GroupBox2.Controls.Add(Me.comboboxBatterie)
        Me.GroupBox2.Controls.Add(Me.comboboxPanneauSolaire)
        Me.GroupBox2.Controls.Add(Me.comboboxOnduleur)
        Me.GroupBox2.Controls.Add(Me.comboboxCoffretAc)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 569)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1941, 233)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(854, 4)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 25)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Coffret Pv"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1062, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 25)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Coffret Ac"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(636, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 25)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Coffret Batterie"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(438, 4)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 25)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Batterie"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(228, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(182, 25)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Panneaux Solaire"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 4)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 25)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Onduleur"
        '
        'labelboxPuissanceBatterie
        '
        Me.labelboxPuissanceBatterie.AutoSize = True
        Me.labelboxPuissanceBatterie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPuissanceBatterie.Location = New System.Drawing.Point(436, 125)
        Me.labelboxPuissanceBatterie.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPuissanceBatterie.Name = "labelboxPuissanceBatterie"
        Me.labelboxPuissanceBatterie.Size = New System.Drawing.Size(77, 25)
        Me.labelboxPuissanceBatterie.TabIndex = 22
        Me.labelboxPuissanceBatterie.Text = "Label1"
        '
        'labelboxPuissancePanneauSolaire
        '
        Me.labelboxPuissancePanneauSolaire.AutoSize = True
        Me.labelboxPuissancePanneauSolaire.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPuissancePanneauSolaire.Location = New System.Drawing.Point(228, 127)
        Me.labelboxPuissancePanneauSolaire.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPuissancePanneauSolaire.Name = "labelboxPuissancePanneauSolaire"
        Me.labelboxPuissancePanneauSolaire.Size = New System.Drawing.Size(77, 25)
        Me.labelboxPuissancePanneauSolaire.TabIndex = 21
        Me.labelboxPuissancePanneauSolaire.Text = "Label2"
        '
        'labelboxPuissanceOnduleur
        '
        Me.labelboxPuissanceOnduleur.AutoSize = True
        Me.labelboxPuissanceOnduleur.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPuissanceOnduleur.Location = New System.Drawing.Point(24, 125)
        Me.labelboxPuissanceOnduleur.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPuissanceOnduleur.Name = "labelboxPuissanceOnduleur"
        Me.labelboxPuissanceOnduleur.Size = New System.Drawing.Size(77, 25)
        Me.labelboxPuissanceOnduleur.TabIndex = 20
        Me.labelboxPuissanceOnduleur.Text = "Label1"
        '
        'labelboxCoffretPvPrixHt
        '
        Me.labelboxCoffretPvPrixHt.AutoSize = True
        Me.labelboxCoffretPvPrixHt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxCoffretPvPrixHt.Location = New System.Drawing.Point(928, 88)
        Me.labelboxCoffretPvPrixHt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxCoffretPvPrixHt.Name = "labelboxCoffretPvPrixHt"
        Me.labelboxCoffretPvPrixHt.Size = New System.Drawing.Size(77, 25)
        Me.labelboxCoffretPvPrixHt.TabIndex = 19
        Me.labelboxCoffretPvPrixHt.Text = "Label1"
        '
        'labelboxCoffretBatteriePrixHt
        '
        Me.labelboxCoffretBatteriePrixHt.AutoSize = True
        Me.labelboxCoffretBatteriePrixHt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxCoffretBatteriePrixHt.Location = New System.Drawing.Point(722, 88)
        Me.labelboxCoffretBatteriePrixHt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxCoffretBatteriePrixHt.Name = "labelboxCoffretBatteriePrixHt"
        Me.labelboxCoffretBatteriePrixHt.Size = New System.Drawing.Size(77, 25)
        Me.labelboxCoffretBatteriePrixHt.TabIndex = 17
        Me.labelboxCoffretBatteriePrixHt.Text = "Label1"
        '
        'labelboxCoffretAcPrixHt
        '
        Me.labelboxCoffretAcPrixHt.AutoSize = True
        Me.labelboxCoffretAcPrixHt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxCoffretAcPrixHt.Location = New System.Drawing.Point(1136, 88)
        Me.labelboxCoffretAcPrixHt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxCoffretAcPrixHt.Name = "labelboxCoffretAcPrixHt"
        Me.labelboxCoffretAcPrixHt.Size = New System.Drawing.Size(77, 25)
        Me.labelboxCoffretAcPrixHt.TabIndex = 18
        Me.labelboxCoffretAcPrixHt.Text = "Label1"
        '
        'labelboxBatteriePrixHt
        '
        Me.labelboxBatteriePrixHt.AutoSize = True
        Me.labelboxBatteriePrixHt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxBatteriePrixHt.Location = New System.Drawing.Point(514, 88)
        Me.labelboxBatteriePrixHt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxBatteriePrixHt.Name = "labelboxBatteriePrixHt"
        Me.labelboxBatteriePrixHt.Size = New System.Drawing.Size(77, 25)
        Me.labelboxBatteriePrixHt.TabIndex = 16
        Me.labelboxBatteriePrixHt.Text = "Label1"
        '
        'labelboxPanneauxSolairePrixHt
        '
        Me.labelboxPanneauxSolairePrixHt.AutoSize = True
        Me.labelboxPanneauxSolairePrixHt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPanneauxSolairePrixHt.Location = New System.Drawing.Point(308, 88)
        Me.labelboxPanneauxSolairePrixHt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPanneauxSolairePrixHt.Name = "labelboxPanneauxSolairePrixHt"
        Me.labelboxPanneauxSolairePrixHt.Size = New System.Drawing.Size(77, 25)
        Me.labelboxPanneauxSolairePrixHt.TabIndex = 15
        Me.labelboxPanneauxSolairePrixHt.Text = "Label1"
        '
        'labelboxOnduleurPrixHt
        '
        Me.labelboxOnduleurPrixHt.AutoSize = True
        Me.labelboxOnduleurPrixHt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxOnduleurPrixHt.Location = New System.Drawing.Point(100, 88)
        Me.labelboxOnduleurPrixHt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxOnduleurPrixHt.Name = "labelboxOnduleurPrixHt"
        Me.labelboxOnduleurPrixHt.Size = New System.Drawing.Size(77, 25)
        Me.labelboxOnduleurPrixHt.TabIndex = 14
        Me.labelboxOnduleurPrixHt.Text = "Label1"
        '
        'comboboxQteCoffretPv
        '
        Me.comboboxQteCoffretPv.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxQteCoffretPv.FormattingEnabled = True
        Me.comboboxQteCoffretPv.Location = New System.Drawing.Point(850, 83)
        Me.comboboxQteCoffretPv.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxQteCoffretPv.Name = "comboboxQteCoffretPv"
        Me.comboboxQteCoffretPv.Size = New System.Drawing.Size(66, 33)
        Me.comboboxQteCoffretPv.TabIndex = 13
        '
        'comboboxQtePanneauxSolaire
        '
        Me.comboboxQtePanneauxSolaire.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxQtePanneauxSolaire.FormattingEnabled = True
        Me.comboboxQtePanneauxSolaire.Location = New System.Drawing.Point(230, 83)
        Me.comboboxQtePanneauxSolaire.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxQtePanneauxSolaire.Name = "comboboxQtePanneauxSolaire"
        Me.comboboxQtePanneauxSolaire.Size = New System.Drawing.Size(66, 33)
        Me.comboboxQtePanneauxSolaire.TabIndex = 12
        '
        'comboboxQteCoffretBatterie
        '
        Me.comboboxQteCoffretBatterie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxQteCoffretBatterie.FormattingEnabled = True
        Me.comboboxQteCoffretBatterie.Location = New System.Drawing.Point(644, 83)
        Me.comboboxQteCoffretBatterie.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxQteCoffretBatterie.Name = "comboboxQteCoffretBatterie"
        Me.comboboxQteCoffretBatterie.Size = New System.Drawing.Size(66, 33)
        Me.comboboxQteCoffretBatterie.TabIndex = 10
        '
        'comboboxCoffretPv
        '
        Me.comboboxCoffretPv.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxCoffretPv.FormattingEnabled = True
        Me.comboboxCoffretPv.Location = New System.Drawing.Point(848, 33)
        Me.comboboxCoffretPv.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxCoffretPv.Name = "comboboxCoffretPv"
        Me.comboboxCoffretPv.Size = New System.Drawing.Size(196, 33)
        Me.comboboxCoffretPv.TabIndex = 9
        '
        'comboboxQteBatterie
        '
        Me.comboboxQteBatterie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxQteBatterie.FormattingEnabled = True
        Me.comboboxQteBatterie.Location = New System.Drawing.Point(436, 81)
        Me.comboboxQteBatterie.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxQteBatterie.Name = "comboboxQteBatterie"
        Me.comboboxQteBatterie.Size = New System.Drawing.Size(66, 33)
        Me.comboboxQteBatterie.TabIndex = 8
        '
        'comboboxQteCoffretAc
        '
        Me.comboboxQteCoffretAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxQteCoffretAc.FormattingEnabled = True
        Me.comboboxQteCoffretAc.Location = New System.Drawing.Point(1058, 83)
        Me.comboboxQteCoffretAc.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxQteCoffretAc.Name = "comboboxQteCoffretAc"
        Me.comboboxQteCoffretAc.Size = New System.Drawing.Size(66, 33)
        Me.comboboxQteCoffretAc.TabIndex = 11
        '
        'comboboxQteOnduleur
        '
        Me.comboboxQteOnduleur.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxQteOnduleur.FormattingEnabled = True
        Me.comboboxQteOnduleur.Location = New System.Drawing.Point(22, 83)
        Me.comboboxQteOnduleur.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxQteOnduleur.Name = "comboboxQteOnduleur"
        Me.comboboxQteOnduleur.Size = New System.Drawing.Size(66, 33)
        Me.comboboxQteOnduleur.TabIndex = 7
        '
        'comboboxCoffretBatterie
        '
        Me.comboboxCoffretBatterie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxCoffretBatterie.FormattingEnabled = True
        Me.comboboxCoffretBatterie.Location = New System.Drawing.Point(642, 33)
        Me.comboboxCoffretBatterie.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxCoffretBatterie.Name = "comboboxCoffretBatterie"
        Me.comboboxCoffretBatterie.Size = New System.Drawing.Size(196, 33)
        Me.comboboxCoffretBatterie.TabIndex = 5
        '
        'comboboxBatterie
        '
        Me.comboboxBatterie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxBatterie.FormattingEnabled = True
        Me.comboboxBatterie.Location = New System.Drawing.Point(434, 33)
        Me.comboboxBatterie.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxBatterie.Name = "comboboxBatterie"
        Me.comboboxBatterie.Size = New System.Drawing.Size(196, 33)
        Me.comboboxBatterie.TabIndex = 4
        '
        'comboboxPanneauSolaire
        '
        Me.comboboxPanneauSolaire.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxPanneauSolaire.FormattingEnabled = True
        Me.comboboxPanneauSolaire.Location = New System.Drawing.Point(228, 33)
        Me.comboboxPanneauSolaire.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxPanneauSolaire.Name = "comboboxPanneauSolaire"
        Me.comboboxPanneauSolaire.Size = New System.Drawing.Size(196, 33)
        Me.comboboxPanneauSolaire.TabIndex = 3
        '
        'comboboxOnduleur
        '
        Me.comboboxOnduleur.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxOnduleur.FormattingEnabled = True
        Me.comboboxOnduleur.Location = New System.Drawing.Point(20, 33)
        Me.comboboxOnduleur.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxOnduleur.Name = "comboboxOnduleur"
        Me.comboboxOnduleur.Size = New System.Drawing.Size(196, 33)
        Me.comboboxOnduleur.TabIndex = 0
        '
        'comboboxCoffretAc
        '
        Me.comboboxCoffretAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxCoffretAc.FormattingEnabled = True
        Me.comboboxCoffretAc.Location = New System.Drawing.Point(1056, 33)
        Me.comboboxCoffretAc.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxCoffretAc.Name = "comboboxCoffretAc"
        Me.comboboxCoffretAc.Size = New System.Drawing.Size(196, 33)
        Me.comboboxCoffretAc.TabIndex = 6
        '
        'BtnAPropos
        '
        Me.BtnAPropos.Location = New System.Drawing.Point(113, 326)
        Me.BtnAPropos.Name = "BtnAPropos"
        Me.BtnAPropos.Size = New System.Drawing.Size(261, 48)
        Me.BtnAPropos.TabIndex = 29
        Me.BtnAPropos.Text = "à propos"
        Me.BtnAPropos.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.YellowGreen
        Me.GroupBox8.Controls.Add(Me.labelBoxPrixDeLaPrestationElectricite)
        Me.GroupBox8.Controls.Add(Me.labelboxGestionLogistique)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.labelboxTotalTTC)
        Me.GroupBox8.Controls.Add(Me.labelboxMontantTva)
        Me.GroupBox8.Controls.Add(Me.comboboxTauxTva)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.labelBoxPrixDeLaPrestationPoseur)
        Me.GroupBox8.Controls.Add(Me.labelboxTotalHt)
        Me.GroupBox8.Location = New System.Drawing.Point(1526, 831)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Size = New System.Drawing.Size(428, 335)
        Me.GroupBox8.TabIndex = 50
        Me.GroupBox8.TabStop = False
        '
        'labelBoxPrixDeLaPrestationElectricite
        '
        Me.labelBoxPrixDeLaPrestationElectricite.AutoSize = True
        Me.labelBoxPrixDeLaPrestationElectricite.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelBoxPrixDeLaPrestationElectricite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.labelBoxPrixDeLaPrestationElectricite.Location = New System.Drawing.Point(82, 31)
        Me.labelBoxPrixDeLaPrestationElectricite.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelBoxPrixDeLaPrestationElectricite.Name = "labelBoxPrixDeLaPrestationElectricite"
        Me.labelBoxPrixDeLaPrestationElectricite.Size = New System.Drawing.Size(75, 33)
        Me.labelBoxPrixDeLaPrestationElectricite.TabIndex = 53
        Me.labelBoxPrixDeLaPrestationElectricite.Text = "0.00"
        '
        'labelboxGestionLogistique
        '
        Me.labelboxGestionLogistique.AutoSize = True
        Me.labelboxGestionLogistique.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxGestionLogistique.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.labelboxGestionLogistique.Location = New System.Drawing.Point(84, 117)
        Me.labelboxGestionLogistique.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxGestionLogistique.Name = "labelboxGestionLogistique"
        Me.labelboxGestionLogistique.Size = New System.Drawing.Size(75, 33)
        Me.labelboxGestionLogistique.TabIndex = 45
        Me.labelboxGestionLogistique.Text = "0.00"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(272, 167)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 33)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "HT"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 219)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 33)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Tva"
        '
        'labelboxTotalTTC
        '
        Me.labelboxTotalTTC.AutoSize = True
        Me.labelboxTotalTTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxTotalTTC.Location = New System.Drawing.Point(88, 277)
        Me.labelboxTotalTTC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxTotalTTC.Name = "labelboxTotalTTC"
        Me.labelboxTotalTTC.Size = New System.Drawing.Size(75, 33)
        Me.labelboxTotalTTC.TabIndex = 3
        Me.labelboxTotalTTC.Text = "0.00"
        '
        'labelboxMontantTva
        '
        Me.labelboxMontantTva.AutoSize = True
        Me.labelboxMontantTva.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxMontantTva.Location = New System.Drawing.Point(84, 221)
        Me.labelboxMontantTva.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxMontantTva.Name = "labelboxMontantTva"
        Me.labelboxMontantTva.Size = New System.Drawing.Size(75, 33)
        Me.labelboxMontantTva.TabIndex = 2
        Me.labelboxMontantTva.Text = "0.00"
        '
        'comboboxTauxTva
        '
        Me.comboboxTauxTva.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboboxTauxTva.FormattingEnabled = True
        Me.comboboxTauxTva.Location = New System.Drawing.Point(346, 215)
        Me.comboboxTauxTva.Margin = New System.Windows.Forms.Padding(4)
        Me.comboboxTauxTva.Name = "comboboxTauxTva"
        Me.comboboxTauxTva.Size = New System.Drawing.Size(82, 41)
        Me.comboboxTauxTva.TabIndex = 0
        Me.comboboxTauxTva.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(272, 277)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 33)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "TTC"
        '
        'labelBoxPrixDeLaPrestationPoseur
        '
        Me.labelBoxPrixDeLaPrestationPoseur.AutoSize = True
        Me.labelBoxPrixDeLaPrestationPoseur.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelBoxPrixDeLaPrestationPoseur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.labelBoxPrixDeLaPrestationPoseur.Location = New System.Drawing.Point(82, 73)
        Me.labelBoxPrixDeLaPrestationPoseur.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelBoxPrixDeLaPrestationPoseur.Name = "labelBoxPrixDeLaPrestationPoseur"
        Me.labelBoxPrixDeLaPrestationPoseur.Size = New System.Drawing.Size(75, 33)
        Me.labelBoxPrixDeLaPrestationPoseur.TabIndex = 52
        Me.labelBoxPrixDeLaPrestationPoseur.Text = "0.00"
        '
        'labelboxTotalHt
        '
        Me.labelboxTotalHt.AutoSize = True
        Me.labelboxTotalHt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxTotalHt.Location = New System.Drawing.Point(84, 167)
        Me.labelboxTotalHt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxTotalHt.Name = "labelboxTotalHt"
        Me.labelboxTotalHt.Size = New System.Drawing.Size(75, 33)
        Me.labelboxTotalHt.TabIndex = 1
        Me.labelboxTotalHt.Text = "0.00"
        '
        'LabelTitreGestionLogistique
        '
        Me.LabelTitreGestionLogistique.AutoEllipsis = True
        Me.LabelTitreGestionLogistique.AutoSize = True
        Me.LabelTitreGestionLogistique.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitreGestionLogistique.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTitreGestionLogistique.Location = New System.Drawing.Point(1036, 944)
        Me.LabelTitreGestionLogistique.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelTitreGestionLogistique.Name = "LabelTitreGestionLogistique"
        Me.LabelTitreGestionLogistique.Size = New System.Drawing.Size(447, 31)
        Me.LabelTitreGestionLogistique.TabIndex = 40
        Me.LabelTitreGestionLogistique.Text = "Gestion Logistique et Administrative"
        Me.LabelTitreGestionLogistique.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'boutonSauvegarder
        '
        Me.boutonSauvegarder.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.boutonSauvegarder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boutonSauvegarder.Location = New System.Drawing.Point(16, 200)
        Me.boutonSauvegarder.Margin = New System.Windows.Forms.Padding(4)
        Me.boutonSauvegarder.Name = "boutonSauvegarder"
        Me.boutonSauvegarder.Size = New System.Drawing.Size(450, 46)
        Me.boutonSauvegarder.TabIndex = 5
        Me.boutonSauvegarder.Text = " 4 - Sauvegarder Config.xml"
        Me.boutonSauvegarder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boutonSauvegarder.UseVisualStyleBackColor = True
        '
        'labelboxNom
        '
        Me.labelboxNom.AutoSize = True
        Me.labelboxNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxNom.Location = New System.Drawing.Point(28, 40)
        Me.labelboxNom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxNom.Name = "labelboxNom"
        Me.labelboxNom.Size = New System.Drawing.Size(71, 29)
        Me.labelboxNom.TabIndex = 6
        Me.labelboxNom.Text = "Nom:"
        '
        'labelboxPrenom
        '
        Me.labelboxPrenom.AutoSize = True
        Me.labelboxPrenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPrenom.Location = New System.Drawing.Point(332, 40)
        Me.labelboxPrenom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPrenom.Name = "labelboxPrenom"
        Me.labelboxPrenom.Size = New System.Drawing.Size(104, 29)
        Me.labelboxPrenom.TabIndex = 7
        Me.labelboxPrenom.Text = "Prénom:"
        '
        'labelboxAdresse
        '
        Me.labelboxAdresse.AutoSize = True
        Me.labelboxAdresse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxAdresse.Location = New System.Drawing.Point(28, 117)
        Me.labelboxAdresse.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxAdresse.Name = "labelboxAdresse"
        Me.labelboxAdresse.Size = New System.Drawing.Size(108, 29)
        Me.labelboxAdresse.TabIndex = 8
        Me.labelboxAdresse.Text = "Adresse:"
        '
        'labelboxCodePostal
        '
        Me.labelboxCodePostal.AutoSize = True
        Me.labelboxCodePostal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxCodePostal.Location = New System.Drawing.Point(28, 200)
        Me.labelboxCodePostal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxCodePostal.Name = "labelboxCodePostal"
        Me.labelboxCodePostal.Size = New System.Drawing.Size(151, 29)
        Me.labelboxCodePostal.TabIndex = 9
        Me.labelboxCodePostal.Text = "Code Postal:"
        '
        'labelboxVille
        '
        Me.labelboxVille.AutoSize = True
        Me.labelboxVille.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxVille.Location = New System.Drawing.Point(332, 200)
        Me.labelboxVille.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxVille.Name = "labelboxVille"
        Me.labelboxVille.Size = New System.Drawing.Size(66, 29)
        Me.labelboxVille.TabIndex = 10
        Me.labelboxVille.Text = "Ville:"
        '
        'labelboxTelephoneFixe
        '
        Me.labelboxTelephoneFixe.AutoSize = True
        Me.labelboxTelephoneFixe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxTelephoneFixe.Location = New System.Drawing.Point(322, 279)
        Me.labelboxTelephoneFixe.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxTelephoneFixe.Name = "labelboxTelephoneFixe"
        Me.labelboxTelephoneFixe.Size = New System.Drawing.Size(189, 29)
        Me.labelboxTelephoneFixe.TabIndex = 11
        Me.labelboxTelephoneFixe.Text = "Téléphone Fixe:"
        '
        'labelboxTelephoneMobile
        '
        Me.labelboxTelephoneMobile.AutoSize = True
        Me.labelboxTelephoneMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxTelephoneMobile.Location = New System.Drawing.Point(28, 279)
        Me.labelboxTelephoneMobile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxTelephoneMobile.Name = "labelboxTelephoneMobile"
        Me.labelboxTelephoneMobile.Size = New System.Drawing.Size(217, 29)
        Me.labelboxTelephoneMobile.TabIndex = 12
        Me.labelboxTelephoneMobile.Text = "Téléphone Mobile:"
        '
        'labelboxMail
        '
        Me.labelboxMail.AutoSize = True
        Me.labelboxMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxMail.Location = New System.Drawing.Point(28, 350)
        Me.labelboxMail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxMail.Name = "labelboxMail"
        Me.labelboxMail.Size = New System.Drawing.Size(64, 29)
        Me.labelboxMail.TabIndex = 13
        Me.labelboxMail.Text = "Mail:"
        '
        'boutonCharger
        '
        Me.boutonCharger.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.boutonCharger.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boutonCharger.Location = New System.Drawing.Point(16, 31)
        Me.boutonCharger.Margin = New System.Windows.Forms.Padding(4)
        Me.boutonCharger.Name = "boutonCharger"
        Me.boutonCharger.Size = New System.Drawing.Size(450, 46)
        Me.boutonCharger.TabIndex = 14
        Me.boutonCharger.Text = " 1 - Charger Config.xml"
        Me.boutonCharger.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boutonCharger.UseVisualStyleBackColor = True
        '
        'boutonCreerPDF
        '
        Me.boutonCreerPDF.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.boutonCreerPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boutonCreerPDF.Location = New System.Drawing.Point(16, 254)
        Me.boutonCreerPDF.Margin = New System.Windows.Forms.Padding(4)
        Me.boutonCreerPDF.Name = "boutonCreerPDF"
        Me.boutonCreerPDF.Size = New System.Drawing.Size(450, 46)
        Me.boutonCreerPDF.TabIndex = 15
        Me.boutonCreerPDF.Text = " 5 - Creer PDF Photovoltaique"
        Me.boutonCreerPDF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boutonCreerPDF.UseVisualStyleBackColor = True
        '
        'boutonOuvrirForm2
        '
        Me.boutonOuvrirForm2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.boutonOuvrirForm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boutonOuvrirForm2.Location = New System.Drawing.Point(16, 85)
        Me.boutonOuvrirForm2.Margin = New System.Windows.Forms.Padding(4)
        Me.boutonOuvrirForm2.Name = "boutonOuvrirForm2"
        Me.boutonOuvrirForm2.Size = New System.Drawing.Size(450, 50)
        Me.boutonOuvrirForm2.TabIndex = 16
        Me.boutonOuvrirForm2.Text = " 2 - Paramètre Photovoltaique"
        Me.boutonOuvrirForm2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boutonOuvrirForm2.UseVisualStyleBackColor = True
        '
        'TextBoxNom
        '
        Me.TextBoxNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNom.Location = New System.Drawing.Point(16, 71)
        Me.TextBoxNom.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxNom.Name = "TextBoxNom"
        Me.TextBoxNom.Size = New System.Drawing.Size(222, 35)
        Me.TextBoxNom.TabIndex = 17
        '
        'TextBoxPrenom
        '
        Me.TextBoxPrenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPrenom.Location = New System.Drawing.Point(328, 71)
        Me.TextBoxPrenom.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxPrenom.Name = "TextBoxPrenom"
        Me.TextBoxPrenom.Size = New System.Drawing.Size(222, 35)
        Me.TextBoxPrenom.TabIndex = 18
        '
        'TextBoxAdresse
        '
        Me.TextBoxAdresse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAdresse.Location = New System.Drawing.Point(20, 150)
        Me.TextBoxAdresse.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAdresse.Name = "TextBoxAdresse"
        Me.TextBoxAdresse.Size = New System.Drawing.Size(528, 35)
        Me.TextBoxAdresse.TabIndex = 19
        '
        'TextBoxCodePostal
        '
        Me.TextBoxCodePostal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCodePostal.Location = New System.Drawing.Point(16, 231)
        Me.TextBoxCodePostal.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxCodePostal.Name = "TextBoxCodePostal"
        Me.TextBoxCodePostal.Size = New System.Drawing.Size(152, 35)
        Me.TextBoxCodePostal.TabIndex = 20
        '
        'TextBoxVille
        '
        Me.TextBoxVille.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxVille.Location = New System.Drawing.Point(328, 231)
        Me.TextBoxVille.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxVille.Name = "TextBoxVille"
        Me.TextBoxVille.Size = New System.Drawing.Size(222, 35)
        Me.TextBoxVille.TabIndex = 21
        '
        'TextBoxTelephoneFixe
        '
        Me.TextBoxTelephoneFixe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTelephoneFixe.Location = New System.Drawing.Point(328, 308)
        Me.TextBoxTelephoneFixe.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxTelephoneFixe.Name = "TextBoxTelephoneFixe"
        Me.TextBoxTelephoneFixe.Size = New System.Drawing.Size(222, 35)
        Me.TextBoxTelephoneFixe.TabIndex = 22
        '
        'TextBoxTelephoneMobile
        '
        Me.TextBoxTelephoneMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTelephoneMobile.Location = New System.Drawing.Point(20, 310)
        Me.TextBoxTelephoneMobile.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxTelephoneMobile.Name = "TextBoxTelephoneMobile"
        Me.TextBoxTelephoneMobile.Size = New System.Drawing.Size(240, 35)
        Me.TextBoxTelephoneMobile.TabIndex = 23
        '
        'TextBoxMail
        '
        Me.TextBoxMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMail.Location = New System.Drawing.Point(20, 379)
        Me.TextBoxMail.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxMail.Name = "TextBoxMail"
        Me.TextBoxMail.Size = New System.Drawing.Size(528, 35)
        Me.TextBoxMail.TabIndex = 24
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.PaleTurquoise
        Me.GroupBox4.Controls.Add(Me.BoutonEffacerClient)
        Me.GroupBox4.Controls.Add(Me.labelboxNom)
        Me.GroupBox4.Controls.Add(Me.TextBoxMail)
        Me.GroupBox4.Controls.Add(Me.labelboxPrenom)
        Me.GroupBox4.Controls.Add(Me.TextBoxTelephoneFixe)
        Me.GroupBox4.Controls.Add(Me.TextBoxTelephoneMobile)
        Me.GroupBox4.Controls.Add(Me.TextBoxNom)
        Me.GroupBox4.Controls.Add(Me.labelboxMail)
        Me.GroupBox4.Controls.Add(Me.TextBoxPrenom)
        Me.GroupBox4.Controls.Add(Me.TextBoxVille)
        Me.GroupBox4.Controls.Add(Me.labelboxAdresse)
        Me.GroupBox4.Controls.Add(Me.labelboxTelephoneFixe)
        Me.GroupBox4.Controls.Add(Me.TextBoxCodePostal)
        Me.GroupBox4.Controls.Add(Me.TextBoxAdresse)
        Me.GroupBox4.Controls.Add(Me.labelboxTelephoneMobile)
        Me.GroupBox4.Controls.Add(Me.labelboxCodePostal)
        Me.GroupBox4.Controls.Add(Me.labelboxVille)
        Me.GroupBox4.Location = New System.Drawing.Point(442, 66)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(582, 467)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Information Client:"
        '
        'BoutonEffacerClient
        '
        Me.BoutonEffacerClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoutonEffacerClient.Location = New System.Drawing.Point(424, 421)
        Me.BoutonEffacerClient.Margin = New System.Windows.Forms.Padding(4)
        Me.BoutonEffacerClient.Name = "BoutonEffacerClient"
        Me.BoutonEffacerClient.Size = New System.Drawing.Size(126, 38)
        Me.BoutonEffacerClient.TabIndex = 25
        Me.BoutonEffacerClient.Text = "Effacer"
        Me.BoutonEffacerClient.UseVisualStyleBackColor = True
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.Image = CType(resources.GetObject("PictureBoxLogo.Image"), System.Drawing.Image)
        Me.PictureBoxLogo.Location = New System.Drawing.Point(13, 83)
        Me.PictureBoxLogo.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(421, 267)
        Me.PictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxLogo.TabIndex = 27
        Me.PictureBoxLogo.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.DodgerBlue
        Me.GroupBox5.Controls.Add(Me.BtnAPropos)
        Me.GroupBox5.Controls.Add(Me.BoutonOuvrirForm6)
        Me.GroupBox5.Controls.Add(Me.BoutonQuitter)
        Me.GroupBox5.Controls.Add(Me.boutonOuvrirForm3)
        Me.GroupBox5.Controls.Add(Me.boutonCharger)
        Me.GroupBox5.Controls.Add(Me.boutonOuvrirForm2)
        Me.GroupBox5.Controls.Add(Me.boutonCreerPDF)
        Me.GroupBox5.Controls.Add(Me.boutonSauvegarder)
        Me.GroupBox5.Location = New System.Drawing.Point(1476, 70)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(478, 459)
        Me.GroupBox5.TabIndex = 28
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Commande"
        '
        'BoutonOuvrirForm6
        '
        Me.BoutonOuvrirForm6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoutonOuvrirForm6.Location = New System.Drawing.Point(266, 390)
        Me.BoutonOuvrirForm6.Margin = New System.Windows.Forms.Padding(4)
        Me.BoutonOuvrirForm6.Name = "BoutonOuvrirForm6"
        Me.BoutonOuvrirForm6.Size = New System.Drawing.Size(200, 48)
        Me.BoutonOuvrirForm6.TabIndex = 19
        Me.BoutonOuvrirForm6.Text = "Rendement"
        Me.BoutonOuvrirForm6.UseVisualStyleBackColor = True
        '
        'BoutonQuitter
        '
        Me.BoutonQuitter.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoutonQuitter.Location = New System.Drawing.Point(16, 390)
        Me.BoutonQuitter.Margin = New System.Windows.Forms.Padding(4)
        Me.BoutonQuitter.Name = "BoutonQuitter"
        Me.BoutonQuitter.Size = New System.Drawing.Size(200, 48)
        Me.BoutonQuitter.TabIndex = 18
        Me.BoutonQuitter.Text = "Quitter"
        Me.BoutonQuitter.UseVisualStyleBackColor = True
        '
        'boutonOuvrirForm3
        '
        Me.boutonOuvrirForm3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.boutonOuvrirForm3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boutonOuvrirForm3.Location = New System.Drawing.Point(16, 144)
        Me.boutonOuvrirForm3.Margin = New System.Windows.Forms.Padding(4)
        Me.boutonOuvrirForm3.Name = "boutonOuvrirForm3"
        Me.boutonOuvrirForm3.Size = New System.Drawing.Size(450, 48)
        Me.boutonOuvrirForm3.TabIndex = 17
        Me.boutonOuvrirForm3.Text = " 3 - Paramètre Electrique"
        Me.boutonOuvrirForm3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boutonOuvrirForm3.UseVisualStyleBackColor = True
        '
        'BoutonOuvrirForm4
        '
        Me.BoutonOuvrirForm4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BoutonOuvrirForm4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoutonOuvrirForm4.Location = New System.Drawing.Point(1295, 134)
        Me.BoutonOuvrirForm4.Margin = New System.Windows.Forms.Padding(4)
        Me.BoutonOuvrirForm4.Name = "BoutonOuvrirForm4"
        Me.BoutonOuvrirForm4.Size = New System.Drawing.Size(422, 54)
        Me.BoutonOuvrirForm4.TabIndex = 33
        Me.BoutonOuvrirForm4.Text = "Setting Electricité"
        Me.BoutonOuvrirForm4.UseVisualStyleBackColor = True
        Me.BoutonOuvrirForm4.Visible = False
        '
        'BoutonDeblocage
        '
        Me.BoutonDeblocage.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BoutonDeblocage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoutonDeblocage.Location = New System.Drawing.Point(1933, 2095)
        Me.BoutonDeblocage.Margin = New System.Windows.Forms.Padding(4)
        Me.BoutonDeblocage.Name = "BoutonDeblocage"
        Me.BoutonDeblocage.Size = New System.Drawing.Size(450, 54)
        Me.BoutonDeblocage.TabIndex = 47
        Me.BoutonDeblocage.Text = "Bouton Deblocage"
        Me.BoutonDeblocage.UseVisualStyleBackColor = True
        Me.BoutonDeblocage.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-2, 1033)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 25)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "."
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.LabelSurfaceResultat)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.TextBoxSurfaceToiture)
        Me.GroupBox6.Location = New System.Drawing.Point(1032, 196)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(424, 338)
        Me.GroupBox6.TabIndex = 31
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Renseignement Toiture"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 229)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(385, 31)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "Surface  des Panneaux Solaire"
        '
        'LabelSurfaceResultat
        '
        Me.LabelSurfaceResultat.AutoSize = True
        Me.LabelSurfaceResultat.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSurfaceResultat.Location = New System.Drawing.Point(12, 279)
        Me.LabelSurfaceResultat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSurfaceResultat.Name = "LabelSurfaceResultat"
        Me.LabelSurfaceResultat.Size = New System.Drawing.Size(159, 42)
        Me.LabelSurfaceResultat.TabIndex = 3
        Me.LabelSurfaceResultat.Text = "Label14"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(186, 98)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 37)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "m²"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 42)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(256, 31)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Surface de la toiture"
        '
        'TextBoxSurfaceToiture
        '
        Me.TextBoxSurfaceToiture.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSurfaceToiture.Location = New System.Drawing.Point(16, 94)
        Me.TextBoxSurfaceToiture.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxSurfaceToiture.Name = "TextBoxSurfaceToiture"
        Me.TextBoxSurfaceToiture.Size = New System.Drawing.Size(162, 44)
        Me.TextBoxSurfaceToiture.TabIndex = 0
        '
        'LabelDistanceEntreEdfDistribution
        '
        Me.LabelDistanceEntreEdfDistribution.AutoSize = True
        Me.LabelDistanceEntreEdfDistribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDistanceEntreEdfDistribution.Location = New System.Drawing.Point(20, 2)
        Me.LabelDistanceEntreEdfDistribution.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDistanceEntreEdfDistribution.Name = "LabelDistanceEntreEdfDistribution"
        Me.LabelDistanceEntreEdfDistribution.Size = New System.Drawing.Size(482, 55)
        Me.LabelDistanceEntreEdfDistribution.TabIndex = 32
        Me.LabelDistanceEntreEdfDistribution.Text = "PHOTOVOLTAIQUE"
        '
        'LabelDisjoncteurMonoTriphase
        '
        Me.LabelDisjoncteurMonoTriphase.AutoSize = True
        Me.LabelDisjoncteurMonoTriphase.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDisjoncteurMonoTriphase.Location = New System.Drawing.Point(372, 44)
        Me.LabelDisjoncteurMonoTriphase.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDisjoncteurMonoTriphase.Name = "LabelDisjoncteurMonoTriphase"
        Me.LabelDisjoncteurMonoTriphase.Size = New System.Drawing.Size(397, 31)
        Me.LabelDisjoncteurMonoTriphase.TabIndex = 34
        Me.LabelDisjoncteurMonoTriphase.Text = "allez dans Paramètre Electrique"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(14, 44)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(324, 31)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "disjoncteur Mono ou TRI :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(14, 85)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(391, 31)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Ampérage du disjoncteur EDF :"
        '
        'LabelAmperageDisjoncteur
        '
        Me.LabelAmperageDisjoncteur.AutoSize = True
        Me.LabelAmperageDisjoncteur.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAmperageDisjoncteur.Location = New System.Drawing.Point(444, 85)
        Me.LabelAmperageDisjoncteur.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAmperageDisjoncteur.Name = "LabelAmperageDisjoncteur"
        Me.LabelAmperageDisjoncteur.Size = New System.Drawing.Size(397, 31)
        Me.LabelAmperageDisjoncteur.TabIndex = 37
        Me.LabelAmperageDisjoncteur.Text = "allez dans Paramètre Electrique"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(14, 123)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(817, 31)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Distance entre Coffret de Distribution et ensemble Photovoltaique :"
        '
        'LabelDistanceEdfPhotovoltaique
        '
        Me.LabelDistanceEdfPhotovoltaique.AutoSize = True
        Me.LabelDistanceEdfPhotovoltaique.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDistanceEdfPhotovoltaique.Location = New System.Drawing.Point(876, 123)
        Me.LabelDistanceEdfPhotovoltaique.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDistanceEdfPhotovoltaique.Name = "LabelDistanceEdfPhotovoltaique"
        Me.LabelDistanceEdfPhotovoltaique.Size = New System.Drawing.Size(29, 31)
        Me.LabelDistanceEdfPhotovoltaique.TabIndex = 39
        Me.LabelDistanceEdfPhotovoltaique.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(14, 163)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(291, 31)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Prix des Cables 3G16 :"
        '
        'labelboxPrixCableHt3G16
        '
        Me.labelboxPrixCableHt3G16.AutoSize = True
        Me.labelboxPrixCableHt3G16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPrixCableHt3G16.Location = New System.Drawing.Point(312, 162)
        Me.labelboxPrixCableHt3G16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPrixCableHt3G16.Name = "labelboxPrixCableHt3G16"
        Me.labelboxPrixCableHt3G16.Size = New System.Drawing.Size(397, 31)
        Me.labelboxPrixCableHt3G16.TabIndex = 42
        Me.labelboxPrixCableHt3G16.Text = "allez dans Paramètre Electrique"
        '
        'labelboxPrixDeLaPrestationElectrique
        '
        Me.labelboxPrixDeLaPrestationElectrique.AutoSize = True
        Me.labelboxPrixDeLaPrestationElectrique.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPrixDeLaPrestationElectrique.Location = New System.Drawing.Point(228, 308)
        Me.labelboxPrixDeLaPrestationElectrique.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPrixDeLaPrestationElectrique.Name = "labelboxPrixDeLaPrestationElectrique"
        Me.labelboxPrixDeLaPrestationElectrique.Size = New System.Drawing.Size(397, 31)
        Me.labelboxPrixDeLaPrestationElectrique.TabIndex = 43
        Me.labelboxPrixDeLaPrestationElectrique.Text = "allez dans Paramètre Electrique"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 308)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(169, 31)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Prix de la Mo"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.labelboxPrixCableHt)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.TextBoxLongeur3g25)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.labelboxPrixCableHt3G25)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.LabelDisjoncteurMonoTriphase)
        Me.GroupBox7.Controls.Add(Me.labelboxPrixDeLaPrestationElectrique)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.labelboxPrixCableHt3G16)
        Me.GroupBox7.Controls.Add(Me.LabelAmperageDisjoncteur)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.LabelDistanceEdfPhotovoltaique)
        Me.GroupBox7.Location = New System.Drawing.Point(13, 807)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(946, 356)
        Me.GroupBox7.TabIndex = 45
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Prestation Electrique"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(260, 238)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(252, 25)
        Me.Label24.TabIndex = 64
        Me.Label24.Text = "____________________"
        '
        'labelboxPrixCableHt
        '
        Me.labelboxPrixCableHt.AutoSize = True
        Me.labelboxPrixCableHt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPrixCableHt.Location = New System.Drawing.Point(304, 267)
        Me.labelboxPrixCableHt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPrixCableHt.Name = "labelboxPrixCableHt"
        Me.labelboxPrixCableHt.Size = New System.Drawing.Size(110, 31)
        Me.labelboxPrixCableHt.TabIndex = 63
        Me.labelboxPrixCableHt.Text = "Label23"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(14, 267)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(286, 31)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "Total Prix des Cables :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(858, 213)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(78, 25)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Mètres"
        '
        'TextBoxLongeur3g25
        '
        Me.TextBoxLongeur3g25.Location = New System.Drawing.Point(746, 208)
        Me.TextBoxLongeur3g25.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxLongeur3g25.Name = "TextBoxLongeur3g25"
        Me.TextBoxLongeur3g25.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxLongeur3g25.TabIndex = 48
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(714, 213)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(26, 25)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "X"
        '
        'labelboxPrixCableHt3G25
        '
        Me.labelboxPrixCableHt3G25.AutoSize = True
        Me.labelboxPrixCableHt3G25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelboxPrixCableHt3G25.Location = New System.Drawing.Point(310, 208)
        Me.labelboxPrixCableHt3G25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelboxPrixCableHt3G25.Name = "labelboxPrixCableHt3G25"
        Me.labelboxPrixCableHt3G25.Size = New System.Drawing.Size(397, 31)
        Me.labelboxPrixCableHt3G25.TabIndex = 46
        Me.labelboxPrixCableHt3G25.Text = "allez dans Paramètre Electrique"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.125!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 208)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 31)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Prix des Cables 2X25 :"
        '
        'LabelBoxJourRestant
        '
        Me.LabelBoxJourRestant.AutoSize = True
        Me.LabelBoxJourRestant.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBoxJourRestant.Location = New System.Drawing.Point(1614, 20)
        Me.LabelBoxJourRestant.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelBoxJourRestant.Name = "LabelBoxJourRestant"
        Me.LabelBoxJourRestant.Size = New System.Drawing.Size(340, 37)
        Me.LabelBoxJourRestant.TabIndex = 46
        Me.LabelBoxJourRestant.Text = "LabelBoxJourRestant"
        '
        'LabelBoxAdresseIpPublique
        '
        Me.LabelBoxAdresseIpPublique.AutoSize = True
        Me.LabelBoxAdresseIpPublique.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBoxAdresseIpPublique.Location = New System.Drawing.Point(680, 10)
        Me.LabelBoxAdresseIpPublique.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelBoxAdresseIpPublique.Name = "LabelBoxAdresseIpPublique"
        Me.LabelBoxAdresseIpPublique.Size = New System.Drawing.Size(161, 44)
        Me.LabelBoxAdresseIpPublique.TabIndex = 48
        Me.LabelBoxAdresseIpPublique.Text = "Label20"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(2068, 35)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(0, 0)
        Me.VScrollBar1.TabIndex = 51
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(1128, 900)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(364, 30)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "Prix de la Prestation du Poseur"
        '
        'TextBoxServeur
        '
        Me.TextBoxServeur.Location = New System.Drawing.Point(68, 156)
        Me.TextBoxServeur.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxServeur.Name = "TextBoxServeur"
        Me.TextBoxServeur.Size = New System.Drawing.Size(192, 31)
        Me.TextBoxServeur.TabIndex = 54
        Me.TextBoxServeur.Text = "http://203.0.113.10/quasavio/check_licence.php"
        Me.TextBoxServeur.Visible = False
        '
        'TextBoxBaseDeDonne
        '
        Me.TextBoxBaseDeDonne.Location = New System.Drawing.Point(68, 196)
        Me.TextBoxBaseDeDonne.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxBaseDeDonne.Name = "TextBoxBaseDeDonne"
        Me.TextBoxBaseDeDonne.Size = New System.Drawing.Size(180, 31)
        Me.TextBoxBaseDeDonne.TabIndex = 55
        Me.TextBoxBaseDeDonne.Text = "quasavio_db"
        Me.TextBoxBaseDeDonne.Visible = False
        '
        'TextBoxTable
        '
        Me.TextBoxTable.Location = New System.Drawing.Point(68, 238)
        Me.TextBoxTable.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxTable.Name = "TextBoxTable"
        Me.TextBoxTable.Size = New System.Drawing.Size(180, 31)
        Me.TextBoxTable.TabIndex = 56
        Me.TextBoxTable.Text = "licences"
        Me.TextBoxTable.Visible = False
        '
        'TextBoxIp
        '
        Me.TextBoxIp.Location = New System.Drawing.Point(262, 156)
        Me.TextBoxIp.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxIp.Name = "TextBoxIp"
        Me.TextBoxIp.Size = New System.Drawing.Size(172, 31)
        Me.TextBoxIp.TabIndex = 57
        Me.TextBoxIp.Visible = False
        '
        'TextBoxDateDeConnexion
        '
        Me.TextBoxDateDeConnexion.Location = New System.Drawing.Point(254, 196)
        Me.TextBoxDateDeConnexion.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxDateDeConnexion.Name = "TextBoxDateDeConnexion"
        Me.TextBoxDateDeConnexion.Size = New System.Drawing.Size(180, 31)
        Me.TextBoxDateDeConnexion.TabIndex = 58
        Me.TextBoxDateDeConnexion.Visible = False
        '
        'TextBoxHeureDeConnexion
        '
        Me.TextBoxHeureDeConnexion.Location = New System.Drawing.Point(254, 238)
        Me.TextBoxHeureDeConnexion.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxHeureDeConnexion.Name = "TextBoxHeureDeConnexion"
        Me.TextBoxHeureDeConnexion.Size = New System.Drawing.Size(180, 31)
        Me.TextBoxHeureDeConnexion.TabIndex = 59
        Me.TextBoxHeureDeConnexion.Visible = False
        '
        'TextBoxAutorisation
        '
        Me.TextBoxAutorisation.Location = New System.Drawing.Point(68, 275)
        Me.TextBoxAutorisation.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAutorisation.Name = "TextBoxAutorisation"
        Me.TextBoxAutorisation.Size = New System.Drawing.Size(156, 31)
        Me.TextBoxAutorisation.TabIndex = 60
        Me.TextBoxAutorisation.Visible = False
        '
        'BoutonOuvrirForm5
        '
        Me.BoutonOuvrirForm5.Location = New System.Drawing.Point(1034, 83)
        Me.BoutonOuvrirForm5.Margin = New System.Windows.Forms.Padding(6)
        Me.BoutonOuvrirForm5.Name = "BoutonOuvrirForm5"
        Me.BoutonOuvrirForm5.Size = New System.Drawing.Size(422, 44)
        Me.BoutonOuvrirForm5.TabIndex = 62
        Me.BoutonOuvrirForm5.Text = "ouvrir licence"
        Me.BoutonOuvrirForm5.UseVisualStyleBackColor = True
        Me.BoutonOuvrirForm5.Visible = False
        '
        'CheckBoxPrestationPoseurPanneauxSolaire
        '
        Me.CheckBoxPrestationPoseurPanneauxSolaire.AutoSize = True
        Me.CheckBoxPrestationPoseurPanneauxSolaire.Checked = True
        Me.CheckBoxPrestationPoseurPanneauxSolaire.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPrestationPoseurPanneauxSolaire.Location = New System.Drawing.Point(974, 1060)
        Me.CheckBoxPrestationPoseurPanneauxSolaire.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxPrestationPoseurPanneauxSolaire.Name = "CheckBoxPrestationPoseurPanneauxSolaire"
        Me.CheckBoxPrestationPoseurPanneauxSolaire.Size = New System.Drawing.Size(421, 29)
        Me.CheckBoxPrestationPoseurPanneauxSolaire.TabIndex = 63
        Me.CheckBoxPrestationPoseurPanneauxSolaire.Text = "Prestation Poseur de Panneaux Solaire"
        Me.CheckBoxPrestationPoseurPanneauxSolaire.UseVisualStyleBackColor = True
        '
        'CheckBoxPrestationInstallationElectrique
        '
        Me.CheckBoxPrestationInstallationElectrique.AutoSize = True
        Me.CheckBoxPrestationInstallationElectrique.Checked = True
        Me.CheckBoxPrestationInstallationElectrique.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPrestationInstallationElectrique.Location = New System.Drawing.Point(974, 1110)
        Me.CheckBoxPrestationInstallationElectrique.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxPrestationInstallationElectrique.Name = "CheckBoxPrestationInstallationElectrique"
        Me.CheckBoxPrestationInstallationElectrique.Size = New System.Drawing.Size(352, 29)
        Me.CheckBoxPrestationInstallationElectrique.TabIndex = 64
        Me.CheckBoxPrestationInstallationElectrique.Text = "Prestation Installation Electrique"
        Me.CheckBoxPrestationInstallationElectrique.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(1128, 860)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(362, 30)
        Me.Label25.TabIndex = 65
        Me.Label25.Text = "Prix de la Prestation Electrique"
        '
        'ComboBoxTvaPoseur
        '
        Me.ComboBoxTvaPoseur.FormattingEnabled = True
        Me.ComboBoxTvaPoseur.Location = New System.Drawing.Point(1392, 1056)
        Me.ComboBoxTvaPoseur.Margin = New System.Windows.Forms.Padding(6)
        Me.ComboBoxTvaPoseur.Name = "ComboBoxTvaPoseur"
        Me.ComboBoxTvaPoseur.Size = New System.Drawing.Size(124, 33)
        Me.ComboBoxTvaPoseur.TabIndex = 66
        '
        'ComboBoxTvaElectricien
        '
        Me.ComboBoxTvaElectricien.FormattingEnabled = True
        Me.ComboBoxTvaElectricien.Location = New System.Drawing.Point(1392, 1106)
        Me.ComboBoxTvaElectricien.Margin = New System.Windows.Forms.Padding(6)
        Me.ComboBoxTvaElectricien.Name = "ComboBoxTvaElectricien"
        Me.ComboBoxTvaElectricien.Size = New System.Drawing.Size(124, 33)
        Me.ComboBoxTvaElectricien.TabIndex = 67
        '
        'ComboBoxTvaDistributeur
        '
        Me.ComboBoxTvaDistributeur.FormattingEnabled = True
        Me.ComboBoxTvaDistributeur.Location = New System.Drawing.Point(1392, 1005)
        Me.ComboBoxTvaDistributeur.Margin = New System.Windows.Forms.Padding(6)
        Me.ComboBoxTvaDistributeur.Name = "ComboBoxTvaDistributeur"
        Me.ComboBoxTvaDistributeur.Size = New System.Drawing.Size(124, 33)
        Me.ComboBoxTvaDistributeur.TabIndex = 68
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(1004, 1013)
        Me.Label26.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(354, 25)
        Me.Label26.TabIndex = 69
        Me.Label26.Text = "Distributeur Matériel Photovoltaique"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1894, 1192)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.ComboBoxTvaDistributeur)
        Me.Controls.Add(Me.ComboBoxTvaElectricien)
        Me.Controls.Add(Me.ComboBoxTvaPoseur)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.CheckBoxPrestationInstallationElectrique)
        Me.Controls.Add(Me.CheckBoxPrestationPoseurPanneauxSolaire)
        Me.Controls.Add(Me.BoutonOuvrirForm5)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.BoutonOuvrirForm4)
        Me.Controls.Add(Me.BoutonDeblocage)
        Me.Controls.Add(Me.TextBoxAutorisation)
        Me.Controls.Add(Me.TextBoxHeureDeConnexion)
        Me.Controls.Add(Me.TextBoxDateDeConnexion)
        Me.Controls.Add(Me.TextBoxIp)
        Me.Controls.Add(Me.TextBoxTable)
        Me.Controls.Add(Me.TextBoxBaseDeDonne)
        Me.Controls.Add(Me.TextBoxServeur)
        Me.Controls.Add(Me.LabelTitreGestionLogistique)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.LabelBoxAdresseIpPublique)
        Me.Controls.Add(Me.LabelBoxJourRestant)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.LabelDistanceEntreEdfDistribution)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PictureBoxLogo)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuasaVio81"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
