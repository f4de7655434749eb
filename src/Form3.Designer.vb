<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxCompteurMonoTriphase = New System.Windows.Forms.ComboBox()
        Me.ComboBoxAmperageDisjoncteur = New System.Windows.Forms.ComboBox()
        Me.TextBoxDistanceTableauPhotovoltaique = New System.Windows.Forms.TextBox()
        Me.boutonValider = New System.Windows.Forms.Button()
        Me.LabelPrixCableAnc = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.TextBoxSurfaceToiture = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxDistance2X25 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(276, 127)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(281, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "compteur Mono ou Triphasé"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(276, 231)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Ampérage du disjoncteur"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(276, 327)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(778, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Distance entre le Tableau Distribution et emplacement de l'install photovoltaique"
        '
        'ComboBoxCompteurMonoTriphase
        '
        Me.ComboBoxCompteurMonoTriphase.FormattingEnabled = True
        Me.ComboBoxCompteurMonoTriphase.Location = New System.Drawing.Point(92, 123)
        Me.ComboBoxCompteurMonoTriphase.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBoxCompteurMonoTriphase.Name = "ComboBoxCompteurMonoTriphase"
        Me.ComboBoxCompteurMonoTriphase.Size = New System.Drawing.Size(120, 33)
        Me.ComboBoxCompteurMonoTriphase.TabIndex = 3
        '
        'ComboBoxAmperageDisjoncteur
        '
        Me.ComboBoxAmperageDisjoncteur.FormattingEnabled = True
        Me.ComboBoxAmperageDisjoncteur.Location = New System.Drawing.Point(92, 227)
        Me.ComboBoxAmperageDisjoncteur.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBoxAmperageDisjoncteur.Name = "ComboBoxAmperageDisjoncteur"
        Me.ComboBoxAmperageDisjoncteur.Size = New System.Drawing.Size(120, 33)
        Me.ComboBoxAmperageDisjoncteur.TabIndex = 4
        '
        'TextBoxDistanceTableauPhotovoltaique
        '
        Me.TextBoxDistanceTableauPhotovoltaique.Location = New System.Drawing.Point(92, 323)
        Me.TextBoxDistanceTableauPhotovoltaique.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxDistanceTableauPhotovoltaique.Name = "TextBoxDistanceTableauPhotovoltaique"
        Me.TextBoxDistanceTableauPhotovoltaique.Size = New System.Drawing.Size(120, 31)
        Me.TextBoxDistanceTableauPhotovoltaique.TabIndex = 5
        '
        'boutonValider
        '
        Me.boutonValider.Location = New System.Drawing.Point(1446, 36)
        Me.boutonValider.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.boutonValider.Name = "boutonValider"
        Me.boutonValider.Size = New System.Drawing.Size(356, 67)
        Me.boutonValider.TabIndex = 6
        Me.boutonValider.Text = "Valider"
        Me.boutonValider.UseVisualStyleBackColor = True
        '
        'LabelPrixCableAnc
        '
        Me.LabelPrixCableAnc.AutoSize = True
        Me.LabelPrixCableAnc.Location = New System.Drawing.Point(276, 415)
        Me.LabelPrixCableAnc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPrixCableAnc.Name = "LabelPrixCableAnc"
        Me.LabelPrixCableAnc.Size = New System.Drawing.Size(478, 25)
        Me.LabelPrixCableAnc.TabIndex = 8
        Me.LabelPrixCableAnc.Text = "Distance entre le coffret et le tableau Distribution"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(64, 42)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(403, 42)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "Parametres Electricité"
        '
        'btnAnnuler
        '
        Me.btnAnnuler.Location = New System.Drawing.Point(1054, 36)
        Me.btnAnnuler.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.Size = New System.Drawing.Size(356, 67)
        Me.btnAnnuler.TabIndex = 26
        Me.btnAnnuler.Text = "Annuler"
        Me.btnAnnuler.UseVisualStyleBackColor = True
        '
        'TextBoxSurfaceToiture
        '
        Me.TextBoxSurfaceToiture.Location = New System.Drawing.Point(92, 490)
        Me.TextBoxSurfaceToiture.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxSurfaceToiture.Name = "TextBoxSurfaceToiture"
        Me.TextBoxSurfaceToiture.Size = New System.Drawing.Size(100, 31)
        Me.TextBoxSurfaceToiture.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(282, 502)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(205, 25)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Surface de la toiture"
        '
        'TextBoxDistance2X25
        '
        Me.TextBoxDistance2X25.Location = New System.Drawing.Point(92, 415)
        Me.TextBoxDistance2X25.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxDistance2X25.Name = "TextBoxDistance2X25"
        Me.TextBoxDistance2X25.Size = New System.Drawing.Size(120, 31)
        Me.TextBoxDistance2X25.TabIndex = 29
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1894, 1009)
        Me.Controls.Add(Me.TextBoxDistance2X25)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxSurfaceToiture)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.LabelPrixCableAnc)
        Me.Controls.Add(Me.boutonValider)
        Me.Controls.Add(Me.TextBoxDistanceTableauPhotovoltaique)
        Me.Controls.Add(Me.ComboBoxAmperageDisjoncteur)
        Me.Controls.Add(Me.ComboBoxCompteurMonoTriphase)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form3"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBoxCompteurMonoTriphase As ComboBox
    Friend WithEvents ComboBoxAmperageDisjoncteur As ComboBox
    Friend WithEvents TextBoxDistanceTableauPhotovoltaique As TextBox
    Friend WithEvents boutonValider As Button
    Friend WithEvents LabelPrixCableAnc As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents btnAnnuler As Button
    Friend WithEvents TextBoxSurfaceToiture As MaskedTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxDistance2X25 As TextBox
End Class
