Imports SharpMapCF
Imports SharpMap
Imports SharpMap.Geometries
Imports SharpMap.Data.Providers
Imports System

Public Class BaseOm

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'Cerrar y abrir form
        OcurrenciasBase.Show()
        ' Hiding rather than closing keeps this form instance for reuse.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Every entry field is reset so values from an earlier sample don't carry over. Any exception
    ''' is shown, and Hide runs last, so a failure leaves this list showing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            OMuestras.Show()
            OMuestras.TextBoxProductor.Text = TextBoxPro.Text
            OMuestras.TextBoxOcurrencia.Text = TextBoxNot.Text
            ' An index of -1 leaves the combo box with nothing selected.
            OMuestras.ComboBoxEspecie.SelectedIndex = -1
            OMuestras.DateTimePicker1.Value = DateTime.Now
            OMuestras.TextBoxID.Text = ""
            OMuestras.TextBoxCantidad.Text = ""
            OMuestras.ComboBoxPrueba.SelectedIndex = -1
            OMuestras.ComboBoxMuestra.SelectedIndex = -1
            OMuestras.ComboBoxSexo.SelectedIndex = -1
            OMuestras.TextBoxCantidad.Text = ""
            OMuestras.TextBoxEdad.Text = ""
            OMuestras.CargarEnfermedad()
            Me.Hide()
        Catch pEx As Exception
            MessageBox.Show(pEx.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
