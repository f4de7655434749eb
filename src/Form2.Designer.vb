<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.textboxPrixOnduleur3K5 = New System.Windows.Forms.TextBox()
        Me.btnValider = New System.Windows.Forms.Button()
        Me.textboxPrixPanneauSolaire600W = New System.Windows.Forms.TextBox()
        Me.textboxPrixPanneauSolaire700W = New System.Windows.Forms.TextBox()
        Me.textboxPrixBatterie5K = New System.Windows.Forms.TextBox()
        Me.textboxPrixBatterie10K = New System.Windows.Forms.TextBox()
        Me.textboxPrixBatterie15K = New System.Windows.Forms.TextBox()
        Me.textboxPrixCoffretPv1E1S = New System.Windows.Forms.TextBox()
        Me.textboxPrixCoffretPv2E2S = New System.Windows.Forms.TextBox()
        Me.textboxPrixCoffretBatterie2E1S = New System.Windows.Forms.TextBox()
        Me.textboxPrixCoffretBatterie4E3S = New System.Windows.Forms.TextBox()
        Me.textboxPrixCoffretAc = New System.Windows.Forms.TextBox()
        Me.TextBoxComplementSav = New System.Windows.Forms.TextBox()
        Me.TextBoxComplement3K5 = New System.Windows.Forms.TextBox()
        Me.TextBoxComplement6K = New System.Windows.Forms.TextBox()
        Me.textBoxComplement9K = New System.Windows.Forms.TextBox()
        Me.textBoxComplement12K = New System.Windows.Forms.TextBox()
        Me.TextBoxComplement15K = New System.Windows.Forms.TextBox()
        Me.TextBoxComplement20K = New System.Windows.Forms.TextBox()
        Me.TextBoxComplement28K = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxPrixOnduleur10 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxPrixOnduleur15 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxSurfacePanneau600W = New System.Windows.Forms.TextBox()
        Me.TextBoxSurfacePanneau700W = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBoxComplementCarport = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBoxPourcentageGestionKit = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBoxMoPoseurPanneauxSolaire = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxPrix3G16 = New System.Windows.Forms.TextBox()
        Me.TextBoxPrix3G25 = New System.Windows.Forms.TextBox()
        Me.TextBoxLongeur3G25 = New System.Windows.Forms.TextBox()
        Me.TextBoxMoOnduleur = New System.Windows.Forms.TextBox()
        Me.TextBoxMoBatterie = New System.Windows.Forms.TextBox()
        Me.TextBoxMoCoffretBatterie = New System.Windows.Forms.TextBox()
        Me.TextBoxMoCoffretPv = New System.Windows.Forms.TextBox()
        Me.TextBoxMoCoffretAc = New System.Windows.Forms.TextBox()
        Me.TextBoxMoPoseur = New System.Windows.Forms.TextBox()
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.textboxPrixCoffretAcSAV = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.textboxPrixCoffretBatterie4E3SSAV = New System.Windows.Forms.TextBox()
        Me.textboxPrixCoffretBatterie2E1SSAV = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.textboxPrixCoffretPv2E2SSAV = New System.Windows.Forms.TextBox()
        Me.textboxPrixCoffretPv1E1SSAV = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.textboxPrixBatterie15KSAV = New System.Windows.Forms.TextBox()
        Me.textboxPrixBatterie10KSAV = New System.Windows.Forms.TextBox()
        Me.textboxPrixBatterie5KSAV = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.textboxPrixPanneauSolaire700WSAV = New System.Windows.Forms.TextBox()
        Me.textboxPrixPanneauSolaire600WSAV = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TextBoxPrixOnduleur15SAV = New System.Windows.Forms.TextBox()
        Me.TextBoxPrixOnduleur10SAV = New System.Windows.Forms.TextBox()
        Me.textboxPrixOnduleur3K5SAV = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'textboxPrixOnduleur3K5
        '
        Me.textboxPrixOnduleur3K5.Location = New System.Drawing.Point(60, 29)
        Me.textboxPrixOnduleur3K5.Name = "textboxPrixOnduleur3K5"
        Me.textboxPrixOnduleur3K5.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixOnduleur3K5.TabIndex = 0
        '
        'btnValider
        '
        Me.btnValider.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnValider.Location = New System.Drawing.Point(856, 12)
        Me.btnValider.Name = "btnValider"
        Me.btnValider.Size = New System.Drawing.Size(179, 44)
        Me.btnValider.TabIndex = 2
        Me.btnValider.Text = "Valider"
        Me.btnValider.UseVisualStyleBackColor = False
        '
        'textboxPrixPanneauSolaire600W
        '
        Me.textboxPrixPanneauSolaire600W.Location = New System.Drawing.Point(204, 28)
        Me.textboxPrixPanneauSolaire600W.Name = "textboxPrixPanneauSolaire600W"
        Me.textboxPrixPanneauSolaire600W.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixPanneauSolaire600W.TabIndex = 4
        '
        'textboxPrixPanneauSolaire700W
        '
        Me.textboxPrixPanneauSolaire700W.Location = New System.Drawing.Point(204, 55)
        Me.textboxPrixPanneauSolaire700W.Name = "textboxPrixPanneauSolaire700W"
        Me.textboxPrixPanneauSolaire700W.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixPanneauSolaire700W.TabIndex = 5
        '
        'textboxPrixBatterie5K
        '
        Me.textboxPrixBatterie5K.Location = New System.Drawing.Point(423, 28)
        Me.textboxPrixBatterie5K.Name = "textboxPrixBatterie5K"
        Me.textboxPrixBatterie5K.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixBatterie5K.TabIndex = 6
        '
        'textboxPrixBatterie10K
        '
        Me.textboxPrixBatterie10K.Location = New System.Drawing.Point(423, 54)
        Me.textboxPrixBatterie10K.Name = "textboxPrixBatterie10K"
        Me.textboxPrixBatterie10K.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixBatterie10K.TabIndex = 7
        '
        'textboxPrixBatterie15K
        '
        Me.textboxPrixBatterie15K.Location = New System.Drawing.Point(423, 80)
        Me.textboxPrixBatterie15K.Name = "textboxPrixBatterie15K"
        Me.textboxPrixBatterie15K.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixBatterie15K.TabIndex = 8
        '
        'textboxPrixCoffretPv1E1S
        '
        Me.textboxPrixCoffretPv1E1S.Location = New System.Drawing.Point(568, 28)
        Me.textboxPrixCoffretPv1E1S.Name = "textboxPrixCoffretPv1E1S"
        Me.textboxPrixCoffretPv1E1S.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretPv1E1S.TabIndex = 9
        '
        'textboxPrixCoffretPv2E2S
        '
        Me.textboxPrixCoffretPv2E2S.Location = New System.Drawing.Point(568, 54)
        Me.textboxPrixCoffretPv2E2S.Name = "textboxPrixCoffretPv2E2S"
        Me.textboxPrixCoffretPv2E2S.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretPv2E2S.TabIndex = 10
        '
        'textboxPrixCoffretBatterie2E1S
        '
        Me.textboxPrixCoffretBatterie2E1S.Location = New System.Drawing.Point(716, 28)
        Me.textboxPrixCoffretBatterie2E1S.Name = "textboxPrixCoffretBatterie2E1S"
        Me.textboxPrixCoffretBatterie2E1S.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretBatterie2E1S.TabIndex = 11
        '
        'textboxPrixCoffretBatterie4E3S
        '
        Me.textboxPrixCoffretBatterie4E3S.Location = New System.Drawing.Point(716, 54)
        Me.textboxPrixCoffretBatterie4E3S.Name = "textboxPrixCoffretBatterie4E3S"
        Me.textboxPrixCoffretBatterie4E3S.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretBatterie4E3S.TabIndex = 12
        '
        'textboxPrixCoffretAc
        '
        Me.textboxPrixCoffretAc.Location = New System.Drawing.Point(858, 28)
        Me.textboxPrixCoffretAc.Name = "textboxPrixCoffretAc"
        Me.textboxPrixCoffretAc.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretAc.TabIndex = 13
        '
        'TextBoxComplementSav
        '
        Me.TextBoxComplementSav.Location = New System.Drawing.Point(105, 19)
        Me.TextBoxComplementSav.Name = "TextBoxComplementSav"
        Me.TextBoxComplementSav.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxComplementSav.TabIndex = 14
        '
        'TextBoxComplement3K5
        '
        Me.TextBoxComplement3K5.Location = New System.Drawing.Point(105, 45)
        Me.TextBoxComplement3K5.Name = "TextBoxComplement3K5"
        Me.TextBoxComplement3K5.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxComplement3K5.TabIndex = 15
        '
        'TextBoxComplement6K
        '
        Me.TextBoxComplement6K.Location = New System.Drawing.Point(105, 71)
        Me.TextBoxComplement6K.Name = "TextBoxComplement6K"
        Me.TextBoxComplement6K.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxComplement6K.TabIndex = 16
        '
        'textBoxComplement9K
        '
        Me.textBoxComplement9K.Location = New System.Drawing.Point(312, 18)
        Me.textBoxComplement9K.Name = "textBoxComplement9K"
        Me.textBoxComplement9K.Size = New System.Drawing.Size(100, 31)
        Me.textBoxComplement9K.TabIndex = 17
        '
        'textBoxComplement12K
        '
        Me.textBoxComplement12K.Location = New System.Drawing.Point(312, 45)
        Me.textBoxComplement12K.Name = "textBoxComplement12K"
        Me.textBoxComplement12K.Size = New System.Drawing.Size(100, 31)
        Me.textBoxComplement12K.TabIndex = 18
        '
        'TextBoxComplement15K
        '
        Me.TextBoxComplement15K.Location = New System.Drawing.Point(312, 70)
        Me.TextBoxComplement15K.Name = "TextBoxComplement15K"
        Me.TextBoxComplement15K.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxComplement15K.TabIndex = 19
        '
        'TextBoxComplement20K
        '
        Me.TextBoxComplement20K.Location = New System.Drawing.Point(526, 19)
        Me.TextBoxComplement20K.Name = "TextBoxComplement20K"
        Me.TextBoxComplement20K.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxComplement20K.TabIndex = 20
        '
        'TextBoxComplement28K
        '
        Me.TextBoxComplement28K.Location = New System.Drawing.Point(526, 46)
        Me.TextBoxComplement28K.Name = "TextBoxComplement28K"
        Me.TextBoxComplement28K.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxComplement28K.TabIndex = 21
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.TextBoxPrixOnduleur10)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.TextBoxPrixOnduleur15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TextBoxSurfacePanneau600W)
        Me.GroupBox1.Controls.Add(Me.TextBoxSurfacePanneau700W)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.textboxPrixOnduleur3K5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.textboxPrixPanneauSolaire600W)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.textboxPrixPanneauSolaire700W)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.textboxPrixBatterie5K)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.textboxPrixBatterie10K)
        Me.GroupBox1.Controls.Add(Me.textboxPrixBatterie15K)
        Me.GroupBox1.Controls.Add(Me.textboxPrixCoffretPv1E1S)
        Me.GroupBox1.Controls.Add(Me.textboxPrixCoffretAc)
        Me.GroupBox1.Controls.Add(Me.textboxPrixCoffretPv2E2S)
        Me.GroupBox1.Controls.Add(Me.textboxPrixCoffretBatterie4E3S)
        Me.GroupBox1.Controls.Add(Me.textboxPrixCoffretBatterie2E1S)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(58, 71)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(977, 111)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "KIT SOLAIRE"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(8, 83)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 25)
        Me.Label48.TabIndex = 45
        Me.Label48.Text = "15K"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(8, 57)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(50, 25)
        Me.Label47.TabIndex = 44
        Me.Label47.Text = "10K"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(10, 32)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(50, 25)
        Me.Label46.TabIndex = 43
        Me.Label46.Text = "3K5"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(313, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(122, 25)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Surface M2"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(818, 32)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(66, 25)
        Me.Label27.TabIndex = 40
        Me.Label27.Text = "Mono"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(677, 58)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 25)
        Me.Label26.TabIndex = 39
        Me.Label26.Text = "4E3S"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(677, 32)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 25)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "2E1S"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(529, 61)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 25)
        Me.Label24.TabIndex = 37
        Me.Label24.Text = "2E2S"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(529, 31)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 25)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "1E1S"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(391, 84)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 25)
        Me.Label22.TabIndex = 35
        Me.Label22.Text = "15K"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(391, 58)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 25)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "10K"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(167, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 25)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "700W"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(167, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 25)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "600W"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(-150, 138)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 25)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "10K"
        '
        'TextBoxPrixOnduleur10
        '
        Me.TextBoxPrixOnduleur10.Location = New System.Drawing.Point(59, 54)
        Me.TextBoxPrixOnduleur10.Name = "TextBoxPrixOnduleur10"
        Me.TextBoxPrixOnduleur10.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrixOnduleur10.TabIndex = 42
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(397, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 25)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "5K"
        '
        'TextBoxPrixOnduleur15
        '
        Me.TextBoxPrixOnduleur15.Location = New System.Drawing.Point(59, 77)
        Me.TextBoxPrixOnduleur15.Name = "TextBoxPrixOnduleur15"
        Me.TextBoxPrixOnduleur15.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrixOnduleur15.TabIndex = 41
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(-145, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 25)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "5K"
        '
        'TextBoxSurfacePanneau600W
        '
        Me.TextBoxSurfacePanneau600W.Location = New System.Drawing.Point(310, 28)
        Me.TextBoxSurfacePanneau600W.Name = "TextBoxSurfacePanneau600W"
        Me.TextBoxSurfacePanneau600W.Size = New System.Drawing.Size(75, 31)
        Me.TextBoxSurfacePanneau600W.TabIndex = 38
        '
        'TextBoxSurfacePanneau700W
        '
        Me.TextBoxSurfacePanneau700W.Location = New System.Drawing.Point(310, 55)
        Me.TextBoxSurfacePanneau700W.Name = "TextBoxSurfacePanneau700W"
        Me.TextBoxSurfacePanneau700W.Size = New System.Drawing.Size(75, 31)
        Me.TextBoxSurfacePanneau700W.TabIndex = 39
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(-149, 85)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 25)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "3K5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(874, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 25)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Coffret Ac"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(728, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 25)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Coffret Batterie"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(585, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 25)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Coffret PV"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(459, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 25)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Batterie"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(208, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 25)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Panneaux Solaire"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 25)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Onduleur"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplementCarport)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplementSav)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplement3K5)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplement28K)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplement6K)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplement20K)
        Me.GroupBox2.Controls.Add(Me.textBoxComplement9K)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplement15K)
        Me.GroupBox2.Controls.Add(Me.textBoxComplement12K)
        Me.GroupBox2.Location = New System.Drawing.Point(60, 187)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(644, 102)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Complément KIT SOLAIRE"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(418, 74)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(209, 25)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "Complement Carport"
        '
        'TextBoxComplementCarport
        '
        Me.TextBoxComplementCarport.Location = New System.Drawing.Point(526, 71)
        Me.TextBoxComplementCarport.Name = "TextBoxComplementCarport"
        Me.TextBoxComplementCarport.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxComplementCarport.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(425, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(176, 25)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Complement 28K"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(425, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(176, 25)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Complement 20K"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(211, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 25)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Complement 15K"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(211, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(176, 25)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Complement 12K"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(220, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(164, 25)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Complement 9K"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(164, 25)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Complement 6K"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 25)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Complement 3K5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(180, 25)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Complement SAV"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(12, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(493, 42)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "Parametres Photovoltaique"
        '
        'TextBoxPourcentageGestionKit
        '
        Me.TextBoxPourcentageGestionKit.Location = New System.Drawing.Point(206, 36)
        Me.TextBoxPourcentageGestionKit.Name = "TextBoxPourcentageGestionKit"
        Me.TextBoxPourcentageGestionKit.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPourcentageGestionKit.TabIndex = 25
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(55, 43)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(296, 25)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "Montant gestion logistique (€)"
        '
        'TextBoxMoPoseurPanneauxSolaire
        '
        Me.TextBoxMoPoseurPanneauxSolaire.Location = New System.Drawing.Point(321, 648)
        Me.TextBoxMoPoseurPanneauxSolaire.Name = "TextBoxMoPoseurPanneauxSolaire"
        Me.TextBoxMoPoseurPanneauxSolaire.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoPoseurPanneauxSolaire.TabIndex = 27
        Me.TextBoxMoPoseurPanneauxSolaire.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(312, 43)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(355, 25)
        Me.Label32.TabIndex = 28
        Me.Label32.Text = "Mo Horaire pose Panneaux solaires"
        '
        'TextBoxPrix3G16
        '
        Me.TextBoxPrix3G16.Location = New System.Drawing.Point(2, 42)
        Me.TextBoxPrix3G16.Name = "TextBoxPrix3G16"
        Me.TextBoxPrix3G16.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrix3G16.TabIndex = 29
        '
        'TextBoxPrix3G25
        '
        Me.TextBoxPrix3G25.Location = New System.Drawing.Point(105, 42)
        Me.TextBoxPrix3G25.Name = "TextBoxPrix3G25"
        Me.TextBoxPrix3G25.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrix3G25.TabIndex = 30
        '
        'TextBoxLongeur3G25
        '
        Me.TextBoxLongeur3G25.Location = New System.Drawing.Point(858, 42)
        Me.TextBoxLongeur3G25.Name = "TextBoxLongeur3G25"
        Me.TextBoxLongeur3G25.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxLongeur3G25.TabIndex = 31
        '
        'TextBoxMoOnduleur
        '
        Me.TextBoxMoOnduleur.Location = New System.Drawing.Point(208, 42)
        Me.TextBoxMoOnduleur.Name = "TextBoxMoOnduleur"
        Me.TextBoxMoOnduleur.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoOnduleur.TabIndex = 32
        '
        'TextBoxMoBatterie
        '
        Me.TextBoxMoBatterie.Location = New System.Drawing.Point(312, 42)
        Me.TextBoxMoBatterie.Name = "TextBoxMoBatterie"
        Me.TextBoxMoBatterie.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoBatterie.TabIndex = 33
        '
        'TextBoxMoCoffretBatterie
        '
        Me.TextBoxMoCoffretBatterie.Location = New System.Drawing.Point(416, 42)
        Me.TextBoxMoCoffretBatterie.Name = "TextBoxMoCoffretBatterie"
        Me.TextBoxMoCoffretBatterie.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoCoffretBatterie.TabIndex = 34
        '
        'TextBoxMoCoffretPv
        '
        Me.TextBoxMoCoffretPv.Location = New System.Drawing.Point(111, 652)
        Me.TextBoxMoCoffretPv.Name = "TextBoxMoCoffretPv"
        Me.TextBoxMoCoffretPv.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoCoffretPv.TabIndex = 35
        '
        'TextBoxMoCoffretAc
        '
        Me.TextBoxMoCoffretAc.Location = New System.Drawing.Point(519, 42)
        Me.TextBoxMoCoffretAc.Name = "TextBoxMoCoffretAc"
        Me.TextBoxMoCoffretAc.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoCoffretAc.TabIndex = 36
        '
        'TextBoxMoPoseur
        '
        Me.TextBoxMoPoseur.Location = New System.Drawing.Point(492, 36)
        Me.TextBoxMoPoseur.Name = "TextBoxMoPoseur"
        Me.TextBoxMoPoseur.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoPoseur.TabIndex = 37
        '
        'btnAnnuler
        '
        Me.btnAnnuler.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAnnuler.Location = New System.Drawing.Point(671, 12)
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.Size = New System.Drawing.Size(179, 44)
        Me.btnAnnuler.TabIndex = 40
        Me.btnAnnuler.Text = "Annuler"
        Me.btnAnnuler.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(14, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(126, 25)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Cable 3G16"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(112, 25)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(124, 25)
        Me.Label34.TabIndex = 44
        Me.Label34.Text = "Cable 2X25"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(874, 25)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(147, 25)
        Me.Label35.TabIndex = 45
        Me.Label35.Text = "Longeur 2X25"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(215, 25)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(136, 25)
        Me.Label36.TabIndex = 46
        Me.Label36.Text = "Mo Onduleur"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(529, 25)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(147, 25)
        Me.Label37.TabIndex = 47
        Me.Label37.Text = "Mo Coffret AC"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(320, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(122, 25)
        Me.Label38.TabIndex = 48
        Me.Label38.Text = "Mo Batterie"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(257, 655)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(116, 25)
        Me.Label39.TabIndex = 49
        Me.Label39.Text = "Mo Poseur"
        Me.Label39.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(400, 214)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(0, 25)
        Me.Label40.TabIndex = 50
        Me.Label40.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(399, 131)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(0, 25)
        Me.Label41.TabIndex = 51
        Me.Label41.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(32, 655)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(146, 25)
        Me.Label42.TabIndex = 52
        Me.Label42.Text = "Mo Coffret PV"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(393, 94)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(0, 25)
        Me.Label43.TabIndex = 53
        Me.Label43.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(406, 173)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(0, 25)
        Me.Label44.TabIndex = 54
        Me.Label44.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(418, 26)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(186, 25)
        Me.Label45.TabIndex = 55
        Me.Label45.Text = "Mo coffret batterie"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.TextBoxPrix3G16)
        Me.GroupBox3.Controls.Add(Me.TextBoxPrix3G25)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.TextBoxLongeur3G25)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.TextBoxMoOnduleur)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.TextBoxMoBatterie)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.TextBoxMoCoffretBatterie)
        Me.GroupBox3.Controls.Add(Me.TextBoxMoCoffretAc)
        Me.GroupBox3.Location = New System.Drawing.Point(49, 552)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(977, 72)
        Me.GroupBox3.TabIndex = 56
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Prestation ELECTRIQUE"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(622, 42)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 31)
        Me.TextBox1.TabIndex = 56
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox5.Controls.Add(Me.Label56)
        Me.GroupBox5.Controls.Add(Me.textboxPrixCoffretAcSAV)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.textboxPrixCoffretBatterie4E3SSAV)
        Me.GroupBox5.Controls.Add(Me.textboxPrixCoffretBatterie2E1SSAV)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.textboxPrixCoffretPv2E2SSAV)
        Me.GroupBox5.Controls.Add(Me.textboxPrixCoffretPv1E1SSAV)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.textboxPrixBatterie15KSAV)
        Me.GroupBox5.Controls.Add(Me.textboxPrixBatterie10KSAV)
        Me.GroupBox5.Controls.Add(Me.textboxPrixBatterie5KSAV)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Controls.Add(Me.textboxPrixPanneauSolaire700WSAV)
        Me.GroupBox5.Controls.Add(Me.textboxPrixPanneauSolaire600WSAV)
        Me.GroupBox5.Controls.Add(Me.Label55)
        Me.GroupBox5.Controls.Add(Me.Label54)
        Me.GroupBox5.Controls.Add(Me.Label53)
        Me.GroupBox5.Controls.Add(Me.Label52)
        Me.GroupBox5.Controls.Add(Me.TextBoxPrixOnduleur15SAV)
        Me.GroupBox5.Controls.Add(Me.TextBoxPrixOnduleur10SAV)
        Me.GroupBox5.Controls.Add(Me.textboxPrixOnduleur3K5SAV)
        Me.GroupBox5.Controls.Add(Me.Label51)
        Me.GroupBox5.Controls.Add(Me.Label50)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Location = New System.Drawing.Point(58, 295)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(977, 109)
        Me.GroupBox5.TabIndex = 58
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Service SAV"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(822, 35)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(66, 25)
        Me.Label56.TabIndex = 46
        Me.Label56.Text = "Mono"
        '
        'textboxPrixCoffretAcSAV
        '
        Me.textboxPrixCoffretAcSAV.Location = New System.Drawing.Point(858, 32)
        Me.textboxPrixCoffretAcSAV.Name = "textboxPrixCoffretAcSAV"
        Me.textboxPrixCoffretAcSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretAcSAV.TabIndex = 46
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(874, 16)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(107, 25)
        Me.Label67.TabIndex = 46
        Me.Label67.Text = "Coffret Ac"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(677, 58)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(64, 25)
        Me.Label66.TabIndex = 46
        Me.Label66.Text = "4E3S"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(677, 35)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(64, 25)
        Me.Label65.TabIndex = 46
        Me.Label65.Text = "2E1S"
        '
        'textboxPrixCoffretBatterie4E3SSAV
        '
        Me.textboxPrixCoffretBatterie4E3SSAV.Location = New System.Drawing.Point(716, 55)
        Me.textboxPrixCoffretBatterie4E3SSAV.Name = "textboxPrixCoffretBatterie4E3SSAV"
        Me.textboxPrixCoffretBatterie4E3SSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretBatterie4E3SSAV.TabIndex = 46
        '
        'textboxPrixCoffretBatterie2E1SSAV
        '
        Me.textboxPrixCoffretBatterie2E1SSAV.Location = New System.Drawing.Point(716, 32)
        Me.textboxPrixCoffretBatterie2E1SSAV.Name = "textboxPrixCoffretBatterie2E1SSAV"
        Me.textboxPrixCoffretBatterie2E1SSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretBatterie2E1SSAV.TabIndex = 46
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(728, 16)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(156, 25)
        Me.Label64.TabIndex = 46
        Me.Label64.Text = "Coffret Batterie"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(529, 58)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(64, 25)
        Me.Label63.TabIndex = 46
        Me.Label63.Text = "2E2S"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(529, 35)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(64, 25)
        Me.Label62.TabIndex = 46
        Me.Label62.Text = "1E1S"
        '
        'textboxPrixCoffretPv2E2SSAV
        '
        Me.textboxPrixCoffretPv2E2SSAV.Location = New System.Drawing.Point(568, 55)
        Me.textboxPrixCoffretPv2E2SSAV.Name = "textboxPrixCoffretPv2E2SSAV"
        Me.textboxPrixCoffretPv2E2SSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretPv2E2SSAV.TabIndex = 46
        '
        'textboxPrixCoffretPv1E1SSAV
        '
        Me.textboxPrixCoffretPv1E1SSAV.Location = New System.Drawing.Point(568, 32)
        Me.textboxPrixCoffretPv1E1SSAV.Name = "textboxPrixCoffretPv1E1SSAV"
        Me.textboxPrixCoffretPv1E1SSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixCoffretPv1E1SSAV.TabIndex = 46
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(585, 16)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(110, 25)
        Me.Label61.TabIndex = 46
        Me.Label61.Text = "Coffret PV"
        '
        'textboxPrixBatterie15KSAV
        '
        Me.textboxPrixBatterie15KSAV.Location = New System.Drawing.Point(420, 79)
        Me.textboxPrixBatterie15KSAV.Name = "textboxPrixBatterie15KSAV"
        Me.textboxPrixBatterie15KSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixBatterie15KSAV.TabIndex = 46
        '
        'textboxPrixBatterie10KSAV
        '
        Me.textboxPrixBatterie10KSAV.Location = New System.Drawing.Point(421, 55)
        Me.textboxPrixBatterie10KSAV.Name = "textboxPrixBatterie10KSAV"
        Me.textboxPrixBatterie10KSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixBatterie10KSAV.TabIndex = 46
        '
        'textboxPrixBatterie5KSAV
        '
        Me.textboxPrixBatterie5KSAV.Location = New System.Drawing.Point(421, 32)
        Me.textboxPrixBatterie5KSAV.Name = "textboxPrixBatterie5KSAV"
        Me.textboxPrixBatterie5KSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixBatterie5KSAV.TabIndex = 46
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(391, 82)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(50, 25)
        Me.Label60.TabIndex = 46
        Me.Label60.Text = "15K"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(391, 58)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(50, 25)
        Me.Label59.TabIndex = 46
        Me.Label59.Text = "10K"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(394, 35)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(38, 25)
        Me.Label58.TabIndex = 46
        Me.Label58.Text = "5K"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(451, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(86, 25)
        Me.Label57.TabIndex = 46
        Me.Label57.Text = "Batterie"
        '
        'textboxPrixPanneauSolaire700WSAV
        '
        Me.textboxPrixPanneauSolaire700WSAV.Location = New System.Drawing.Point(204, 55)
        Me.textboxPrixPanneauSolaire700WSAV.Name = "textboxPrixPanneauSolaire700WSAV"
        Me.textboxPrixPanneauSolaire700WSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixPanneauSolaire700WSAV.TabIndex = 46
        '
        'textboxPrixPanneauSolaire600WSAV
        '
        Me.textboxPrixPanneauSolaire600WSAV.Location = New System.Drawing.Point(204, 32)
        Me.textboxPrixPanneauSolaire600WSAV.Name = "textboxPrixPanneauSolaire600WSAV"
        Me.textboxPrixPanneauSolaire600WSAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixPanneauSolaire600WSAV.TabIndex = 46
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(169, 58)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(68, 25)
        Me.Label55.TabIndex = 46
        Me.Label55.Text = "700W"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(169, 35)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(68, 25)
        Me.Label54.TabIndex = 46
        Me.Label54.Text = "600W"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(205, 16)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(182, 25)
        Me.Label53.TabIndex = 46
        Me.Label53.Text = "Panneaux Solaire"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(79, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(100, 25)
        Me.Label52.TabIndex = 46
        Me.Label52.Text = "Onduleur"
        '
        'TextBoxPrixOnduleur15SAV
        '
        Me.TextBoxPrixOnduleur15SAV.Location = New System.Drawing.Point(59, 79)
        Me.TextBoxPrixOnduleur15SAV.Name = "TextBoxPrixOnduleur15SAV"
        Me.TextBoxPrixOnduleur15SAV.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrixOnduleur15SAV.TabIndex = 46
        '
        'TextBoxPrixOnduleur10SAV
        '
        Me.TextBoxPrixOnduleur10SAV.Location = New System.Drawing.Point(59, 55)
        Me.TextBoxPrixOnduleur10SAV.Name = "TextBoxPrixOnduleur10SAV"
        Me.TextBoxPrixOnduleur10SAV.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrixOnduleur10SAV.TabIndex = 46
        '
        'textboxPrixOnduleur3K5SAV
        '
        Me.textboxPrixOnduleur3K5SAV.Location = New System.Drawing.Point(59, 32)
        Me.textboxPrixOnduleur3K5SAV.Name = "textboxPrixOnduleur3K5SAV"
        Me.textboxPrixOnduleur3K5SAV.Size = New System.Drawing.Size(100, 31)
        Me.textboxPrixOnduleur3K5SAV.TabIndex = 46
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(8, 82)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(50, 25)
        Me.Label51.TabIndex = 46
        Me.Label51.Text = "15K"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(8, 58)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(50, 25)
        Me.Label50.TabIndex = 46
        Me.Label50.Text = "10K"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(8, 35)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 25)
        Me.Label49.TabIndex = 46
        Me.Label49.Text = "3K5"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Form2
        '
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1894, 1009)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.TextBoxMoPoseur)
        Me.Controls.Add(Me.TextBoxMoCoffretPv)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.TextBoxMoPoseurPanneauxSolaire)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.TextBoxPourcentageGestionKit)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnValider)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SolteNor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PrixOnduleur3 As TextBox
    Friend WithEvents PrixOnduleur5K As TextBox
    Friend WithEvents PrixOnduleur10K As TextBox
    Friend WithEvents textboxPrixOnduleur3K5 As TextBox
    Friend WithEvents btnValider As Button
    Friend WithEvents textboxPrixPanneauSolaire600W As TextBox
    Friend WithEvents textboxPrixPanneauSolaire700W As TextBox
    Friend WithEvents textboxPrixBatterie5K As TextBox
    Friend WithEvents textboxPrixBatterie10K As TextBox
    Friend WithEvents textboxPrixBatterie15K As TextBox
    Friend WithEvents textboxPrixCoffretPv1E1S As TextBox
    Friend WithEvents textboxPrixCoffretPv2E2S As TextBox
    Friend WithEvents textboxPrixCoffretBatterie2E1S As TextBox
    Friend WithEvents textboxPrixCoffretBatterie4E3S As TextBox
    Friend WithEvents textboxPrixCoffretAc As TextBox
    Friend WithEvents TextBoxComplementSav As TextBox
    Friend WithEvents TextBoxComplement3K5 As TextBox
    Friend WithEvents TextBoxComplement6K As TextBox
    Friend WithEvents textBoxComplement9K As TextBox
    Friend WithEvents textBoxComplement12K As TextBox
    Friend WithEvents TextBoxComplement15K As TextBox
    Friend WithEvents TextBoxComplement20K As TextBox
    Friend WithEvents TextBoxComplement28K As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBoxComplementCarport As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Public WithEvents TextBoxPourcentageGestionKit As TextBox
    Friend WithEvents TextBoxMoPoseurPanneauxSolaire As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TextBoxPrix3G16 As TextBox
    Friend WithEvents TextBoxPrix3G25 As TextBox
    Friend WithEvents TextBoxLongeur3G25 As TextBox
    Friend WithEvents TextBoxMoOnduleur As TextBox
    Friend WithEvents TextBoxMoBatterie As TextBox
    Friend WithEvents TextBoxMoCoffretBatterie As TextBox
    Friend WithEvents TextBoxMoCoffretPv As TextBox
    Friend WithEvents TextBoxMoCoffretAc As TextBox
    Friend WithEvents TextBoxMoPoseur As TextBox
    Friend WithEvents TextBoxSurfacePanneau600W As TextBox
    Friend WithEvents TextBoxSurfacePanneau700W As TextBox
    Friend WithEvents btnAnnuler As Button
    Friend WithEvents TextBoxPrixOnduleur15 As TextBox
    Friend WithEvents TextBoxPrixOnduleur10 As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents TextBoxPrixOnduleur15SAV As TextBox
    Friend WithEvents TextBoxPrixOnduleur10SAV As TextBox
    Friend WithEvents textboxPrixOnduleur3K5SAV As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents textboxPrixPanneauSolaire700WSAV As TextBox
    Friend WithEvents textboxPrixPanneauSolaire600WSAV As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents textboxPrixCoffretAcSAV As TextBox
    Friend WithEvents Label67 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents textboxPrixCoffretBatterie4E3SSAV As TextBox
    Friend WithEvents textboxPrixCoffretBatterie2E1SSAV As TextBox
    Friend WithEvents Label64 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents textboxPrixCoffretPv2E2SSAV As TextBox
    Friend WithEvents textboxPrixCoffretPv1E1SSAV As TextBox
    Friend WithEvents Label61 As Label
    Friend WithEvents textboxPrixBatterie15KSAV As TextBox
    Friend WithEvents textboxPrixBatterie10KSAV As TextBox
    Friend WithEvents textboxPrixBatterie5KSAV As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
