''' <summary>
''' A dialog that edits four text settings: roof surface, meter type, breaker amperage and distance.
''' The caller sets the properties before showing it, and Load copies them into the controls. The
''' amperage lists are read from a temporary Form4, or fixed values if that fails. Changing the
''' meter type refills the amperage choices from the matching list. Validate copies the control
''' texts back and returns OK, while Cancel leaves the properties unchanged.
''' </summary>
Public Class Form3
    Public Property SurfaceToiture As String = ""
    Public Property CompteurType As String = ""
    Public Property Amperage As String = ""
    Public Property DistanceEdf As String = ""
    Private monoAmperages As New List(Of Decimal)
    Private triAmperages As New List(Of Decimal)

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxCompteurMonoTriphase.Items.Clear()
        ComboBoxCompteurMonoTriphase.Items.Add("Mono")
        ComboBoxCompteurMonoTriphase.Items.Add("Triphasé")
        Try
            Using f As New Form4()
                monoAmperages.Clear()
                ' Form4 is created only to read these values; Using disposes it right after.
                monoAmperages.AddRange(New Decimal() {f.Mono15, f.Mono30, f.Mono40, f.Mono45, f.Mono50, f.Mono60})
                triAmperages.Clear()
                triAmperages.AddRange(New Decimal() {f.Tri10, f.Tri15, f.Tri20, f.Tri25, f.Tri30, f.Tri40, f.Tri50, f.Tri60})
            End Using
        Catch
            ' Used when Form4 cannot be created or its values cannot be read. Values read before
            ' the failure are dropped so the lists hold the fallback values only.
            monoAmperages.Clear() : triAmperages.Clear()
            monoAmperages.AddRange(New Decimal() {15D, 30D, 45D, 60D})
            triAmperages.AddRange(New Decimal() {10D, 15D, 20D, 30D, 45D, 60D})
        End Try

        ' Restaurer la surface, la distance et le type de compteur
        TextBoxSurfaceToiture.Text = SurfaceToiture
        TextBoxDistanceTableauPhotovoltaique.Text = DistanceEdf
        ' The meter type must be set before RemplirAmperages, because that method picks the list
        ' from this text.
        ComboBoxCompteurMonoTriphase.Text = CompteurType
        RemplirAmperages()
        ' Restored after the refill, because RemplirAmperages clears the items and selects the
        ' first one.
        ComboBoxAmperageDisjoncteur.Text = Amperage
    End Sub

    Private Sub ComboBoxCompteurMonoTriphase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCompteurMonoTriphase.SelectedIndexChanged
        RemplirAmperages()
    End Sub

    Private Sub RemplirAmperages()
        ComboBoxAmperageDisjoncteur.Items.Clear()
        ' Any other text leaves the amperage list empty with nothing selected.
        If ComboBoxCompteurMonoTriphase.Text = "Mono" Then
            For Each v As Decimal In monoAmperages
                ' Each entry is display text, so 30D becomes "30 A".
                ComboBoxAmperageDisjoncteur.Items.Add(v.ToString() & " A")
            Next
        ElseIf ComboBoxCompteurMonoTriphase.Text = "Triphasé" Then
            For Each v As Decimal In triAmperages
                ComboBoxAmperageDisjoncteur.Items.Add(v.ToString() & " A")
            Next
        End If
        If ComboBoxAmperageDisjoncteur.Items.Count > 0 Then
            ComboBoxAmperageDisjoncteur.SelectedIndex = 0
        End If
    End Sub

    Private Sub boutonValider_Click(sender As Object, e As EventArgs) Handles boutonValider.Click
        SurfaceToiture = TextBoxSurfaceToiture.Text
        CompteurType = ComboBoxCompteurMonoTriphase.Text
        ' The stored value keeps the unit suffix, for example "30 A", not a number.
        Amperage = ComboBoxAmperageDisjoncteur.Text
        DistanceEdf = TextBoxDistanceTableauPhotovoltaique.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAnnuler_Click(sender As Object, e As EventArgs) Handles btnAnnuler.Click
        ' The properties are not written here, so the caller keeps the values it passed in.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
