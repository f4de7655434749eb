<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Me.BoutonFermer = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxPrixDesCables = New System.Windows.Forms.TextBox()
        Me.LabelDistanceTableauPhotovoltaique = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxPrix3G16 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxPrix5G10 = New System.Windows.Forms.TextBox()
        Me.TextBoxMoOnduleur = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxMoBatterie = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxMoCoffretPv = New System.Windows.Forms.TextBox()
        Me.TextBoxMoCoffretBatterie = New System.Windows.Forms.TextBox()
        Me.TextBoxMoCoffretAc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxPrixDesMO = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxDesPrestationElectrique = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.BoutonEnregistrerTarifs = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxPrix3G25 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BoutonFermer
        '
        Me.BoutonFermer.Location = New System.Drawing.Point(1612, 131)
        Me.BoutonFermer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoutonFermer.Name = "BoutonFermer"
        Me.BoutonFermer.Size = New System.Drawing.Size(212, 42)
        Me.BoutonFermer.TabIndex = 19
        Me.BoutonFermer.Text = "Valider"
        Me.BoutonFermer.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(124, 227)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(195, 25)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Prix du cable 3G16"
        '
        'TextBoxPrixDesCables
        '
        Me.TextBoxPrixDesCables.Location = New System.Drawing.Point(1252, 586)
        Me.TextBoxPrixDesCables.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxPrixDesCables.Name = "TextBoxPrixDesCables"
        Me.TextBoxPrixDesCables.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrixDesCables.TabIndex = 21
        '
        'LabelDistanceTableauPhotovoltaique
        '
        Me.LabelDistanceTableauPhotovoltaique.AutoSize = True
        Me.LabelDistanceTableauPhotovoltaique.Location = New System.Drawing.Point(432, 175)
        Me.LabelDistanceTableauPhotovoltaique.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDistanceTableauPhotovoltaique.Name = "LabelDistanceTableauPhotovoltaique"
        Me.LabelDistanceTableauPhotovoltaique.Size = New System.Drawing.Size(77, 25)
        Me.LabelDistanceTableauPhotovoltaique.TabIndex = 22
        Me.LabelDistanceTableauPhotovoltaique.Text = "Label1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(124, 175)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(314, 25)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "distance d'Edf a la Distribution :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1032, 588)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(225, 25)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Total Prix des cables :"
        '
        'TextBoxPrix3G16
        '
        Me.TextBoxPrix3G16.Location = New System.Drawing.Point(324, 219)
        Me.TextBoxPrix3G16.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxPrix3G16.Name = "TextBoxPrix3G16"
        Me.TextBoxPrix3G16.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrix3G16.TabIndex = 25
        Me.TextBoxPrix3G16.Text = "27.59"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(124, 340)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 25)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Prix du cable 5G10"
        '
        'TextBoxPrix5G10
        '
        Me.TextBoxPrix5G10.Location = New System.Drawing.Point(324, 337)
        Me.TextBoxPrix5G10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxPrix5G10.Name = "TextBoxPrix5G10"
        Me.TextBoxPrix5G10.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrix5G10.TabIndex = 27
        Me.TextBoxPrix5G10.Text = "35.89"
        '
        'TextBoxMoOnduleur
        '
        Me.TextBoxMoOnduleur.Location = New System.Drawing.Point(172, 462)
        Me.TextBoxMoOnduleur.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxMoOnduleur.Name = "TextBoxMoOnduleur"
        Me.TextBoxMoOnduleur.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoOnduleur.TabIndex = 28
        Me.TextBoxMoOnduleur.Text = "300"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(136, 419)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 25)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Label Mo Onduleur"
        '
        'TextBoxMoBatterie
        '
        Me.TextBoxMoBatterie.Location = New System.Drawing.Point(436, 462)
        Me.TextBoxMoBatterie.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxMoBatterie.Name = "TextBoxMoBatterie"
        Me.TextBoxMoBatterie.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoBatterie.TabIndex = 30
        Me.TextBoxMoBatterie.Text = "300"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(402, 419)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(181, 25)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Label Mo Batterie"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(664, 419)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 25)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Label Mo Coffret PV"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(948, 419)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(251, 25)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Label Mo Coffret Batterie"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1278, 419)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(206, 25)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Label Mo Coffret AC"
        '
        'TextBoxMoCoffretPv
        '
        Me.TextBoxMoCoffretPv.Location = New System.Drawing.Point(696, 462)
        Me.TextBoxMoCoffretPv.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxMoCoffretPv.Name = "TextBoxMoCoffretPv"
        Me.TextBoxMoCoffretPv.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoCoffretPv.TabIndex = 35
        Me.TextBoxMoCoffretPv.Text = "200"
        '
        'TextBoxMoCoffretBatterie
        '
        Me.TextBoxMoCoffretBatterie.Location = New System.Drawing.Point(1016, 462)
        Me.TextBoxMoCoffretBatterie.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxMoCoffretBatterie.Name = "TextBoxMoCoffretBatterie"
        Me.TextBoxMoCoffretBatterie.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoCoffretBatterie.TabIndex = 36
        Me.TextBoxMoCoffretBatterie.Text = "200"
        '
        'TextBoxMoCoffretAc
        '
        Me.TextBoxMoCoffretAc.Location = New System.Drawing.Point(1336, 462)
        Me.TextBoxMoCoffretAc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxMoCoffretAc.Name = "TextBoxMoCoffretAc"
        Me.TextBoxMoCoffretAc.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxMoCoffretAc.TabIndex = 37
        Me.TextBoxMoCoffretAc.Text = "200"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(1032, 638)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(196, 25)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Total Prix des MO :"
        '
        'TextBoxPrixDesMO
        '
        Me.TextBoxPrixDesMO.Location = New System.Drawing.Point(1252, 632)
        Me.TextBoxPrixDesMO.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxPrixDesMO.Name = "TextBoxPrixDesMO"
        Me.TextBoxPrixDesMO.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrixDesMO.TabIndex = 39
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(936, 744)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(304, 25)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Total des Prestation Electricité"
        '
        'TextBoxDesPrestationElectrique
        '
        Me.TextBoxDesPrestationElectrique.Location = New System.Drawing.Point(1252, 738)
        Me.TextBoxDesPrestationElectrique.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxDesPrestationElectrique.Name = "TextBoxDesPrestationElectrique"
        Me.TextBoxDesPrestationElectrique.Size = New System.Drawing.Size(138, 31)
        Me.TextBoxDesPrestationElectrique.TabIndex = 41
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(60, 42)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(504, 42)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Parametres Privé Electricité"
        '
        'BoutonEnregistrerTarifs
        '
        Me.BoutonEnregistrerTarifs.Location = New System.Drawing.Point(1612, 227)
        Me.BoutonEnregistrerTarifs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BoutonEnregistrerTarifs.Name = "BoutonEnregistrerTarifs"
        Me.BoutonEnregistrerTarifs.Size = New System.Drawing.Size(212, 42)
        Me.BoutonEnregistrerTarifs.TabIndex = 43
        Me.BoutonEnregistrerTarifs.Text = "Enregistrer Tarifs"
        Me.BoutonEnregistrerTarifs.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(124, 285)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(195, 25)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Prix du cable 3G25"
        '
        'TextBoxPrix3G25
        '
        Me.TextBoxPrix3G25.Location = New System.Drawing.Point(324, 279)
        Me.TextBoxPrix3G25.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxPrix3G25.Name = "TextBoxPrix3G25"
        Me.TextBoxPrix3G25.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxPrix3G25.TabIndex = 45
        Me.TextBoxPrix3G25.Text = "39.99"
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1894, 1009)
        Me.Controls.Add(Me.TextBoxPrix3G25)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BoutonEnregistrerTarifs)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TextBoxDesPrestationElectrique)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBoxPrixDesMO)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBoxMoCoffretAc)
        Me.Controls.Add(Me.TextBoxMoCoffretBatterie)
        Me.Controls.Add(Me.TextBoxMoCoffretPv)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxMoBatterie)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxMoOnduleur)
        Me.Controls.Add(Me.TextBoxPrix5G10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxPrix3G16)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelDistanceTableauPhotovoltaique)
        Me.Controls.Add(Me.TextBoxPrixDesCables)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BoutonFermer)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Form4"
        Me.Text = "Form4"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BoutonFermer As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents LabelDistanceTableauPhotovoltaique As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBoxDesPrestationElectrique As TextBox
    Friend WithEvents Label30 As Label
    Public WithEvents TextBoxPrixDesCables As TextBox
    Public WithEvents TextBoxPrix3G16 As TextBox
    Public WithEvents TextBoxPrix5G10 As TextBox
    Public WithEvents TextBoxMoOnduleur As TextBox
    Public WithEvents TextBoxMoBatterie As TextBox
    Public WithEvents TextBoxMoCoffretPv As TextBox
    Public WithEvents TextBoxMoCoffretBatterie As TextBox
    Public WithEvents TextBoxMoCoffretAc As TextBox
    Public WithEvents TextBoxPrixDesMO As TextBox
    Friend WithEvents BoutonEnregistrerTarifs As Button
    Friend WithEvents Label12 As Label
    Public WithEvents TextBoxPrix3G25 As TextBox
End Class
