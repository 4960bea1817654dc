''' <summary>
''' Lists the producers in the handheld's register. The chosen producer's farms open in Predios.
''' </summary>
Public Class Productores

    ''' <summary>
    ''' The list is read each time the form is shown, so that producers brought by Descargar appear.
    ''' </summary>
    Private Sub Productores_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        DataGrid1.DataSource = Consultar("SELECT CODI_PROD_PRO AS Codigo, APEL_PATE_PRO + ' ' + APEL_MATE_PRO + ' ' + NOMB_PROD_PRO AS Nombre FROM PRODUCTORES_PADRON ORDER BY APEL_PATE_PRO")
    End Sub

    ''' <summary>
    ''' Fills Predios with the farms of the producer chosen in the grid, then shows it. Column 0 of
    ''' Predios' grid is the farm code and column 1 its name, as Predios reads them.
    ''' </summary>
    Public Sub IrPredios()
        Predios.TextBoxCodPro.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)
        Predios.TextBoxNomPro.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 1).ToString
        Predios.DataGrid1.DataSource = Consultar("SELECT CODI_PRED_PRE AS Codigo, NOMB_PRED_PRE AS Predio FROM PREDIOS_PADRON WHERE CODI_PROD_PRO=@p0 ORDER BY CODI_PRED_PRE", Predios.TextBoxCodPro.Text)
        Predios.Show()
        Me.Hide()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, MenuItem3.Click
        Try
            IrPredios()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Login.Show()
        Me.Hide()
    End Sub
End Class
