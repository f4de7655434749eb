<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form7
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        SuspendLayout()
        ' 
        ' Form7
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(12.0F, 25.0F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        AutoScroll = True
        ClientSize = New System.Drawing.Size(2168, 1240)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Name = "Form7"
        Text = "SolteNor"
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        ResumeLayout(False)
    End Sub
End Class
