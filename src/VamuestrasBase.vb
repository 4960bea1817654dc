' Sends the user from one surveillance record to the sample entry form Vamuestras, either blank
' for a new sample or filled from a stored sample for editing, and back to VigilanciaBase from the
' menu. Both paths query a local SQL Server Compact database through the connection string in
' Login.PDAConeccion, reusing one adapter, command and DataSet for each query. The program code
' comes from the row selected in VigilanciaBase's grid. The sample key comes from the row selected
' in this form's grid. Each path fills the other form's fields, then shows that form and hides
' this one, and on any error it shows the message and leaves this form in place.
Imports System.Data.SqlServerCe
Public Class VamuestrasBase
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' This form is hidden, not closed, so its fields keep their values until it is shown
        ' again.
        VigilanciaBase.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Nuevo loads the sample types for the program and resets every entry field before showing the
    ''' entry form. Any error is shown, and the screen stays put.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim da As New SqlCeDataAdapter
            Dim cn As New SqlCeConnection
            Dim cmd As New SqlCeCommand
            Dim ds As New DataSet

            ' Fill opens and closes the connection itself, so cn is never opened here.
            cn.ConnectionString = Login.PDAConeccion
            cmd.Connection = cn
            da.SelectCommand = cmd


            cmd.CommandText = "SELECT NOMB_TIPO_MUE, MUESTRA " & _
                "FROM PROGRAMA_ENFERMEDAD_MUESTRA " & _
                      "WHERE PROGRAMA=@programa ORDER BY NOMB_TIPO_MUE"
            ' The program code is column 2 of the row selected in VigilanciaBase's grid, trimmed
            ' before binding.
            cmd.Parameters.Add(New SqlCeParameter("@programa", VigilanciaBase.DataGrid1(VigilanciaBase.DataGrid1.CurrentRowIndex, 2).ToString.Trim))

            ' Clearing the tables makes Fill build a fresh first table, so Tables(0) holds only
            ' this query's rows.
            ds.Tables.Clear()
            da.Fill(ds)

            Vamuestras.ComboBoxTipoMuestra.Items.Clear()

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' The sample code goes at the end of each item after a run of spaces, which keeps
                ' it apart from the name. The edit path finds the stored sample by matching a
                ' space and that code with EndsWith.
                Vamuestras.ComboBoxTipoMuestra.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString.Trim & "                                                                                      " & ds.Tables(0).Rows(i).Item(1).ToString.Trim)
            Next
            Vamuestras.TextBoxPredio.Text = Me.TextBoxPredio.Text
            Vamuestras.TextBoxVigilancia.Text = Me.TextBoxVigilancia.Text

            ' If resetting Especie throws, the dependent Raza and Categoria lists are emptied here
            ' instead.
            Try
                Vamuestras.ComboBoxEspecie.SelectedIndex = -1
            Catch ex As Exception
                Vamuestras.ComboBoxRaza.Items.Clear()
                Vamuestras.ComboBoxCategoria.Items.Clear()
            End Try
            Vamuestras.ComboBoxTipoIden.SelectedIndex = -1
            Vamuestras.TextBoxRoia.Text = ""
            Vamuestras.ComboBoxTipoMuestra.SelectedIndex = -1
            Vamuestras.TextBoxEdad.Text = ""
            Vamuestras.ComboBoxTiempo.SelectedIndex = -1
            Vamuestras.DateTimePicker1.Value = Date.Now
            Vamuestras.ComboBoxSexo.SelectedIndex = -1
            Vamuestras.TextBoxCantidad.Text = ""
            Vamuestras.ComboBoxProcedencia.SelectedIndex = -1
            Vamuestras.Show()
            Me.Hide()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Edit path: loads the sample types as the new path does, then reads the stored sample and
    ''' selects each list item matching its values. It copies the plain values, then hands the
    ''' record's VIGILANCIA_ACTIVA_PRUEBAS rows to cargarMuestras.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim da As New SqlCeDataAdapter
            Dim cn As New SqlCeConnection
            Dim cmd As New SqlCeCommand
            Dim ds As New DataSet

            cn.ConnectionString = Login.PDAConeccion
            cmd.Connection = cn
            da.SelectCommand = cmd


            cmd.CommandText = "SELECT NOMB_TIPO_MUE, MUESTRA " & _
                "FROM PROGRAMA_ENFERMEDAD_MUESTRA " & _
                      "WHERE PROGRAMA=@programa ORDER BY NOMB_TIPO_MUE"
            cmd.Parameters.Add(New SqlCeParameter("@programa", VigilanciaBase.DataGrid1(VigilanciaBase.DataGrid1.CurrentRowIndex, 2).ToString.Trim))

            ds.Tables.Clear()
            da.Fill(ds)

            Vamuestras.ComboBoxTipoMuestra.Items.Clear()

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Vamuestras.ComboBoxTipoMuestra.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString.Trim & "                                                                                      " & ds.Tables(0).Rows(i).Item(1).ToString.Trim)
            Next
            ' The parameters are cleared so the reused command binds only @ficha and @muestra.
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * " & _
                "FROM VIGILANCIA_ACTIVA_MUESTRAS " & _
                      "WHERE CODI_FICHA_SIT=@ficha AND CODI_MUES_ANT=@muestra"
            cmd.Parameters.Add(New SqlCeParameter("@ficha", Me.TextBoxVigilancia.Text))
            ' The sample key is column 0 of the row selected in this form's grid, passed as the
            ' grid value without conversion.
            cmd.Parameters.Add(New SqlCeParameter("@muestra", Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, 0)))

            ' Without this clear, Fill would add the sample row to the earlier sample-type table,
            ' and Rows(0) below would read a sample type.
            ds.Tables.Clear()
            da.Fill(ds)


            ' Showing and then hiding runs the entry form's first-display handling, including its
            ' Load event on first show, before its fields are set; it is shown for real at the
            ' end.
            Vamuestras.Show()

            Vamuestras.Hide()

            Vamuestras.TextBoxPredio.Text = Me.TextBoxPredio.Text
            Vamuestras.TextBoxVigilancia.Text = Me.TextBoxVigilancia.Text

            ' Clearing Especie also empties the Raza and Categoria lists.
            Vamuestras.ComboBoxEspecie.SelectedIndex = -1
            ' Every value below comes from Rows(0) by column position in SELECT *. If no stored
            ' sample matches, Rows(0) throws and the outer handler shows the error.
            For i As Integer = 0 To Vamuestras.ComboBoxEspecie.Items.Count - 1
                If (Vamuestras.ComboBoxEspecie.Items(i).ToString.EndsWith(ds.Tables(0).Rows(0).Item(14))) Then
                    Vamuestras.ComboBoxEspecie.SelectedIndex = i
                    ' Setting i to the item count ends the loop, so the first matching item wins.
                    i = Vamuestras.ComboBoxEspecie.Items.Count

                End If

            Next

            ' If no item matches, the earlier selection stays, because this list is not cleared
            ' first.
            For i As Integer = 0 To Vamuestras.ComboBoxTipoIden.Items.Count - 1
                If (Vamuestras.ComboBoxTipoIden.Items(i).ToString.StartsWith(ds.Tables(0).Rows(0).Item(13))) Then
                    Vamuestras.ComboBoxTipoIden.SelectedIndex = i
                    i = Vamuestras.ComboBoxTipoIden.Items.Count

                End If

            Next

            ' A null column can't be converted to text here, so the assignment raises a cast error
            ' that the outer handler reports.
            Vamuestras.TextBoxRoia.Text = ds.Tables(0).Rows(0).Item(20)


            For i As Integer = 0 To Vamuestras.ComboBoxTipoMuestra.Items.Count - 1
                ' The leading space anchors the match to the code appended in the list above. For
                ' stored code 12, an item ending "   12" matches, but one ending "  112" does not,
                ' since its last three characters are "112".
                If (Vamuestras.ComboBoxTipoMuestra.Items(i).ToString.EndsWith(" " & ds.Tables(0).Rows(0).Item(5))) Then
                    Vamuestras.ComboBoxTipoMuestra.SelectedIndex = i
                    i = Vamuestras.ComboBoxTipoMuestra.Items.Count

                End If

            Next

            Vamuestras.TextBoxEdad.Text = ds.Tables(0).Rows(0).Item(7)


            For i As Integer = 0 To Vamuestras.ComboBoxTiempo.Items.Count - 1
                ' The stored value is trimmed first so trailing spaces don't block the prefix
                ' match.
                If (Vamuestras.ComboBoxTiempo.Items(i).ToString.StartsWith(ds.Tables(0).Rows(0).Item(16).ToString.Trim)) Then
                    Vamuestras.ComboBoxTiempo.SelectedIndex = i
                    i = Vamuestras.ComboBoxTiempo.Items.Count

                End If

            Next


            Vamuestras.DateTimePicker1.Value = (ds.Tables(0).Rows(0).Item(18))


            ' Raza and Categoria are matched only after Especie is chosen, because clearing
            ' Especie empties their lists.
            For i As Integer = 0 To Vamuestras.ComboBoxRaza.Items.Count - 1
                If (Vamuestras.ComboBoxRaza.Items(i).ToString.EndsWith(" " & ds.Tables(0).Rows(0).Item(9))) Then
                    Vamuestras.ComboBoxRaza.SelectedIndex = i
                    i = Vamuestras.ComboBoxRaza.Items.Count

                End If

            Next

            For i As Integer = 0 To Vamuestras.ComboBoxSexo.Items.Count - 1
                If (Vamuestras.ComboBoxSexo.Items(i).ToString.StartsWith(ds.Tables(0).Rows(0).Item(8).ToString.Trim)) Then
                    Vamuestras.ComboBoxSexo.SelectedIndex = i
                    i = Vamuestras.ComboBoxSexo.Items.Count

                End If

            Next

            For i As Integer = 0 To Vamuestras.ComboBoxCategoria.Items.Count - 1
                If (Vamuestras.ComboBoxCategoria.Items(i).ToString.EndsWith(" " & ds.Tables(0).Rows(0).Item(10))) Then
                    Vamuestras.ComboBoxCategoria.SelectedIndex = i
                    i = Vamuestras.ComboBoxCategoria.Items.Count

                End If

            Next
            Vamuestras.TextBoxCantidad.Text = ds.Tables(0).Rows(0).Item(11)

            ' Procedencia is cleared first, so it stays blank when no item matches.
            Vamuestras.ComboBoxProcedencia.SelectedIndex = -1
            For i As Integer = 0 To Vamuestras.ComboBoxProcedencia.Items.Count - 1
                If (Vamuestras.ComboBoxProcedencia.Items(i).ToString.EndsWith(" " & ds.Tables(0).Rows(0).Item(19))) Then
                    Vamuestras.ComboBoxProcedencia.SelectedIndex = i
                    i = Vamuestras.ComboBoxProcedencia.Items.Count

                End If

            Next

            cmd.Parameters.Clear()
            ' These rows are keyed only by the record number and reach cargarMuestras as Tables(0)
            ' of the same DataSet.
            cmd.CommandText = "SELECT * " & _
                          "FROM VIGILANCIA_ACTIVA_PRUEBAS " & _
                          "WHERE CODI_FICHA_SIT=@ficha"
            cmd.Parameters.Add(New SqlCeParameter("@ficha", Me.TextBoxVigilancia.Text))

            ds.Tables.Clear()
            da.Fill(ds)
            Vamuestras.cargarMuestras(ds)

            ' The entry form appears only after every step has succeeded, so an error leaves this
            ' form showing.
            Vamuestras.Show()
            Me.Hide()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
