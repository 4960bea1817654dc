''' <summary>
''' Moves the user between forms. The menu item switches to OcurrenciasBase. Button1 opens
''' OMsanitaria with this form's producer and occurrence text copied in and its other fields reset,
''' then hides this form.
''' </summary>
Public Class BaseOms
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        
    End Sub
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        OcurrenciasBase.Show()
        Me.Hide()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            OMsanitaria.Show()
            ' Only producer and occurrence carry over. The remaining OMsanitaria fields are reset
            ' below so entries from an earlier visit don't linger.
            OMsanitaria.TextBoxProductor.Text = TextBoxPro.Text
            OMsanitaria.TextBoxOcurrencia.Text = TextBoxNot.Text
            ' An index of -1 leaves the combo box with no selection.
            OMsanitaria.ComboBoxEspecie.SelectedIndex = -1
            OMsanitaria.DateTimePicker1.Value = DateTime.Now
            OMsanitaria.ComboBoxMS.SelectedIndex = -1
            OMsanitaria.TextBoxCantidad.Text = ""
            OMsanitaria.TextBoxGenerico.Text = ""
            OMsanitaria.TextBoxLote.Text = ""
            OMsanitaria.TextBoxObs.Text = ""
            ' Hiding instead of closing keeps this form's text for a later return.
            Me.Hide()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
