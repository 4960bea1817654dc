Imports System.Data.SqlServerCe

''' <summary>
''' Lists the producers in the handheld's register. The chosen producer's farms open in Predios.
''' </summary>
Public Class Productores

    Private Sub Productores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim adaptador As New SqlCeDataAdapter
        Dim conexion1 As New SqlCeConnection
        Dim comando As New SqlCeCommand
        Dim dataset1 As New DataSet
        conexion1.ConnectionString = Login.PDAConeccion
        comando.Connection = conexion1
        comando.CommandText = "SELECT CODI_PROD_PRO AS Codigo, APEL_PATE_PRO + ' ' + APEL_MATE_PRO + ' ' + NOMB_PROD_PRO AS Nombre FROM PRODUCTORES_PADRON ORDER BY APEL_PATE_PRO"
        adaptador.SelectCommand = comando
        adaptador.Fill(dataset1, "PRODUCTORES_PADRON")
        DataGrid1.DataSource = dataset1.Tables(0)
    End Sub

    ''' <summary>
    ''' Fills Predios with the farms of the producer chosen in the grid, then shows it. Column 0 of
    ''' Predios' grid is the farm code and column 1 its name, as Predios reads them.
    ''' </summary>
    Public Sub IrPredios()
        Predios.TextBoxCodPro.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)
        Predios.TextBoxNomPro.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 1).ToString

        Dim adaptador As New SqlCeDataAdapter
        Dim conexion1 As New SqlCeConnection
        Dim comando As New SqlCeCommand
        Dim dataset1 As New DataSet
        conexion1.ConnectionString = Login.PDAConeccion
        comando.Connection = conexion1
        comando.CommandText = "SELECT CODI_PRED_PRE AS Codigo, NOMB_PRED_PRE AS Predio FROM PREDIOS_PADRON WHERE CODI_PROD_PRO=@codigo ORDER BY CODI_PRED_PRE"
        comando.Parameters.Add(New SqlCeParameter("@codigo", Predios.TextBoxCodPro.Text))
        adaptador.SelectCommand = comando
        adaptador.Fill(dataset1, "PREDIOS_PADRON")
        Predios.DataGrid1.DataSource = dataset1.Tables(0)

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
