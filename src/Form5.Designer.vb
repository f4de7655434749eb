<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostreSociete = New System.Windows.Forms.TextBox()
        Me.TextBoxEnregostreNom = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostrePrénom = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostreAdresse = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostreCodePostal = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostreVille = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostreTelephoneFixe = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostreTelephoneMobile = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostreMail = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxEnregostreSiteInternet = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BouttonValider = New System.Windows.Forms.Button()
        Me.BouttonAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 68)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Société"
        '
        'TextBoxEnregostreSociete
        '
        Me.TextBoxEnregostreSociete.Location = New System.Drawing.Point(158, 67)
        Me.TextBoxEnregostreSociete.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreSociete.Name = "TextBoxEnregostreSociete"
        Me.TextBoxEnregostreSociete.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreSociete.TabIndex = 1
        '
        'TextBoxEnregostreNom
        '
        Me.TextBoxEnregostreNom.Location = New System.Drawing.Point(158, 127)
        Me.TextBoxEnregostreNom.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreNom.Name = "TextBoxEnregostreNom"
        Me.TextBoxEnregostreNom.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreNom.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 129)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nom"
        '
        'TextBoxEnregostrePrénom
        '
        Me.TextBoxEnregostrePrénom.Location = New System.Drawing.Point(158, 159)
        Me.TextBoxEnregostrePrénom.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostrePrénom.Name = "TextBoxEnregostrePrénom"
        Me.TextBoxEnregostrePrénom.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostrePrénom.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(60, 160)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Prénom"
        '
        'TextBoxEnregostreAdresse
        '
        Me.TextBoxEnregostreAdresse.Location = New System.Drawing.Point(158, 190)
        Me.TextBoxEnregostreAdresse.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreAdresse.Name = "TextBoxEnregostreAdresse"
        Me.TextBoxEnregostreAdresse.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreAdresse.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(60, 191)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Adresse"
        '
        'TextBoxEnregostreCodePostal
        '
        Me.TextBoxEnregostreCodePostal.Location = New System.Drawing.Point(158, 222)
        Me.TextBoxEnregostreCodePostal.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreCodePostal.Name = "TextBoxEnregostreCodePostal"
        Me.TextBoxEnregostreCodePostal.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreCodePostal.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(60, 224)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Code Postal"
        '
        'TextBoxEnregostreVille
        '
        Me.TextBoxEnregostreVille.Location = New System.Drawing.Point(158, 254)
        Me.TextBoxEnregostreVille.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreVille.Name = "TextBoxEnregostreVille"
        Me.TextBoxEnregostreVille.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreVille.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(60, 256)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Ville"
        '
        'TextBoxEnregostreTelephoneFixe
        '
        Me.TextBoxEnregostreTelephoneFixe.Location = New System.Drawing.Point(158, 289)
        Me.TextBoxEnregostreTelephoneFixe.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreTelephoneFixe.Name = "TextBoxEnregostreTelephoneFixe"
        Me.TextBoxEnregostreTelephoneFixe.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreTelephoneFixe.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(60, 290)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Téléphone Fixe"
        '
        'TextBoxEnregostreTelephoneMobile
        '
        Me.TextBoxEnregostreTelephoneMobile.Location = New System.Drawing.Point(158, 323)
        Me.TextBoxEnregostreTelephoneMobile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreTelephoneMobile.Name = "TextBoxEnregostreTelephoneMobile"
        Me.TextBoxEnregostreTelephoneMobile.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreTelephoneMobile.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(60, 324)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Téléphone Mobile"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(14, 18)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(253, 29)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "ENREGISTREMENT"
        '
        'TextBoxEnregostreMail
        '
        Me.TextBoxEnregostreMail.Location = New System.Drawing.Point(158, 357)
        Me.TextBoxEnregostreMail.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreMail.Name = "TextBoxEnregostreMail"
        Me.TextBoxEnregostreMail.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreMail.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(60, 358)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Mail"
        '
        'TextBoxEnregostreSiteInternet
        '
        Me.TextBoxEnregostreSiteInternet.Location = New System.Drawing.Point(158, 96)
        Me.TextBoxEnregostreSiteInternet.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TextBoxEnregostreSiteInternet.Name = "TextBoxEnregostreSiteInternet"
        Me.TextBoxEnregostreSiteInternet.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxEnregostreSiteInternet.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(60, 97)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Site Internet"
        '
        'BouttonValider
        '
        Me.BouttonValider.Location = New System.Drawing.Point(350, 56)
        Me.BouttonValider.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BouttonValider.Name = "BouttonValider"
        Me.BouttonValider.Size = New System.Drawing.Size(162, 49)
        Me.BouttonValider.TabIndex = 21
        Me.BouttonValider.Text = "Valider"
        Me.BouttonValider.UseVisualStyleBackColor = True
        '
        'BouttonAnnuler
        '
        Me.BouttonAnnuler.Location = New System.Drawing.Point(350, 118)
        Me.BouttonAnnuler.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BouttonAnnuler.Name = "BouttonAnnuler"
        Me.BouttonAnnuler.Size = New System.Drawing.Size(162, 49)
        Me.BouttonAnnuler.TabIndex = 22
        Me.BouttonAnnuler.Text = "Annuler"
        Me.BouttonAnnuler.UseVisualStyleBackColor = True
        '
        'Form5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 413)
        Me.Controls.Add(Me.BouttonAnnuler)
        Me.Controls.Add(Me.BouttonValider)
        Me.Controls.Add(Me.TextBoxEnregostreSiteInternet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBoxEnregostreMail)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBoxEnregostreTelephoneMobile)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBoxEnregostreTelephoneFixe)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBoxEnregostreVille)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxEnregostreCodePostal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxEnregostreAdresse)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxEnregostrePrénom)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxEnregostreNom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxEnregostreSociete)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Form5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form5"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxEnregostreSociete As TextBox
    Friend WithEvents TextBoxEnregostreNom As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxEnregostrePrénom As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxEnregostreAdresse As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxEnregostreCodePostal As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBoxEnregostreVille As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBoxEnregostreTelephoneFixe As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBoxEnregostreTelephoneMobile As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBoxEnregostreMail As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBoxEnregostreSiteInternet As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents BouttonValider As Button
    Friend WithEvents BouttonAnnuler As Button
End Class
