''' <summary>
''' Lists the occurrences of the farm chosen in Predios (Predios.irOcurrencias fills it). The chosen
''' occurrence's medidas sanitarias open in BaseOms and its samples in BaseOm.
''' </summary>
Public Class OcurrenciasBase

    ''' <summary>
    ''' Copies the producer and farm boxes into BaseOms. It takes the occurrence code from column 0
    ''' of the grid row that has the focus.
    ''' </summary>
    Public Sub IrOms()
        BaseOms.TextBoxPro.Text = TextBoxProductor.Text
        BaseOms.TextBoxPre.Text = TextBoxPredio.Text
        BaseOms.TextBoxNot.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)
        ' The query reads the code just written to BaseOms.TextBoxNot, so that box and the listed
        ' medidas always belong to the same occurrence.
        BaseOms.DataGrid1.DataSource = Consultar("SELECT SECU_ACCI_NOE AS N, CODI_MEDI_EPI AS Medida, ESPE_ANIM_ANI AS Especie, NUME_CANT_NOE AS Cantidad FROM NOTIFICACIONES_ACCIONES WHERE CODI_NOTI_NOE=@p0 ORDER BY SECU_ACCI_NOE", BaseOms.TextBoxNot.Text)
        BaseOms.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Does the same as IrOms for the samples. OMuestras calls it after a save, so the new sample
    ''' appears in BaseOm.
    ''' </summary>
    Public Sub IrOm()
        BaseOm.TextBoxPro.Text = TextBoxProductor.Text
        BaseOm.TextBoxPre.Text = TextBoxPredio.Text
        BaseOm.TextBoxNot.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)
        BaseOm.DataGrid1.DataSource = Consultar("SELECT CODI_MUES_NOT AS Muestra, IDEN_ANIM_NOT AS Animal, CODI_TIPO_MUE AS Tipo, CANT_MUES_NOT AS Cantidad FROM NOTIFICACIONES_TOMA_MUESTRAS WHERE CODI_NOTI_NOE=@p0 ORDER BY CODI_MUES_NOT", BaseOm.TextBoxNot.Text)
        BaseOm.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The button and the menu item share this handler, and any failure in IrOms is shown as a
    ''' message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, MenuItem3.Click
        Try
            IrOms()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, MenuItem4.Click
        Try
            IrOm()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Predios.Show()
        Me.Hide()
    End Sub
End Class
