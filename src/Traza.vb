''' <summary>
''' Creates, edits and deletes animal records in the local SQL Server CE table ANIMALES_PADRON for
''' the producer and property shown in this form's text boxes, acting on the row selected in
''' DataGrid1, whose first column is used as CODIGO_TECNICO. The new and edit buttons fill the
''' Trazabilidad form's controls and then show it in place of this form. The delete button asks for
''' confirmation and then calls Predios.irTraza. Every query uses the connection string held in
''' Login.PDAConeccion.
''' </summary>
Public Class Traza

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Swaps this form for the Predios form, hiding this one rather than closing it.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Predios.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Prepares Trazabilidad for a new record by clearing its fields, copying the producer code,
    ''' name and property, and proposing the next record number.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            Trazabilidad.Text = "Nuevo Registro."
            Trazabilidad.TextBoxRoia.Text = ""
            Trazabilidad.ButtonVer.Text = ""
            Trazabilidad.ButtonVer.Text = ""
            Trazabilidad.ComboBoxTipo.SelectedIndex = -1
            Trazabilidad.TextBoxCracteristica.Text = ""
            Trazabilidad.TextBoxEano.Text = ""
            Trazabilidad.TextBoxEmes.Text = ""
            Trazabilidad.TextBoxEdia.Text = ""
            Trazabilidad.ComboBoxEspecie.SelectedIndex = -1
            Trazabilidad.DateTimePicker1.Value = Date.Now
            Trazabilidad.DateTimePickerFid.Value = Date.Now
            Trazabilidad.TextBoxCodigo.Text = TextBoxCodPro.Text
            Trazabilidad.TextBoxProductor.Text = TextBoxNomPro.Text
            Trazabilidad.TextBoxPredio.Text = TextBoxPredio.Text
            ' Index 0 is the choice that the edit handler selects for an "NACIDO" record.
            Trazabilidad.ComboBoxFecha.SelectedIndex = 0

            Dim Adaptador As New SqlServerCe.SqlCeDataAdapter
            Dim conector As New SqlServerCe.SqlCeConnection
            Dim Comando As New SqlServerCe.SqlCeCommand
            Dim DataSet1 As New DataSet, DataSet2 As New DataSet

            ' The adapter opens and closes the connection itself during Fill, so no explicit Open
            ' is needed.
            conector.ConnectionString = Login.PDAConeccion
            Comando.Connection = conector
            Comando.CommandText = "SELECT CODI_ANIM_ANI FROM ANIMALES_PADRON WHERE PDA=1 ORDER BY CODI_ANIM_ANI DESC"

            Adaptador.SelectCommand = Comando
            ' Fill starts at record 0 and keeps at most 1 record, so only the highest
            ' CODI_ANIM_ANI among PDA=1 rows is read, given the descending order.
            Adaptador.Fill(DataSet1, 0, 1, "ANIMALES_PADRON")
            If DataSet1.Tables("ANIMALES_PADRON").Rows.Count > 0 Then
                ' If the highest stored number is 9000000005, the field gets 9000000006. With no
                ' PDA=1 rows, numbering starts at 9000000001.
                Trazabilidad.TextBoxTraza.Text = Val(DataSet1.Tables("ANIMALES_PADRON").Rows(0).Item(0) + 1).ToString
            Else
                Trazabilidad.TextBoxTraza.Text = "9000000001"
            End If
            ' Show comes before Hide so that a form stays visible throughout the switch.
            Trazabilidad.Show()
            Me.Hide()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected record by CODIGO_TECNICO into Trazabilidad for editing. If no row
    ''' matches, Rows(0) throws, and the catch shows the error while this form stays visible.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try

            Trazabilidad.Text = "Editar Registro."

            Dim adaptador As New SqlServerCe.SqlCeDataAdapter
            Dim conector As New SqlServerCe.SqlCeConnection
            Dim Comando As New SqlServerCe.SqlCeCommand

            Dim dataset1 As New DataSet, dataset2 As New DataSet

            EditarPredio.TextBoxCodigo.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)
            conector.ConnectionString = Login.PDAConeccion
            Comando.Connection = conector
            Comando.CommandText = "SELECT * FROM ANIMALES_PADRON WHERE CODIGO_TECNICO=@codigo"
            ' The code comes from column 0 of the grid's current row and is passed as a parameter,
            ' not concatenated into the SQL text.
            Comando.Parameters.Add(New SqlServerCe.SqlCeParameter("@codigo", CStr(DataGrid1.Item(DataGrid1.CurrentRowIndex, 0))))
            adaptador.SelectCommand = Comando
            ' With no table name given, the result goes into Tables(0), which every read below
            ' uses.
            adaptador.Fill(dataset1)
            ' Showing and then hiding Trazabilidad makes its Load event run before the fields
            ' below are set.
            Trazabilidad.Show()
            Trazabilidad.Hide()
            Trazabilidad.ComboBoxFecha.SelectedIndex = -1
            ' Column 25 selects the date kind: "NACIDO" gives index 0 and "INGRESO" gives index 1.
            ' Any other value leaves the index at -1.
            If dataset1.Tables(0).Rows(0).Item(25).ToString.Trim = "NACIDO" Then
                Trazabilidad.ComboBoxFecha.SelectedIndex = 0
            End If
            If dataset1.Tables(0).Rows(0).Item(25).ToString.Trim = "INGRESO" Then
                Trazabilidad.ComboBoxFecha.SelectedIndex = 1
            End If

            Trazabilidad.TextBoxCodigo.Text = TextBoxCodPro.Text
            Trazabilidad.TextBoxProductor.Text = TextBoxNomPro.Text
            Trazabilidad.TextBoxPredio.Text = TextBoxPredio.Text
            ' Columns are read by position, so these indexes depend on the column order that
            ' SELECT * returns for ANIMALES_PADRON.
            Trazabilidad.TextBoxTraza.Text = dataset1.Tables(0).Rows(0).Item(0)
            Trazabilidad.TextBoxRoia.Text = dataset1.Tables(0).Rows(0).Item(21)
            Trazabilidad.ButtonVer.Text = dataset1.Tables(0).Rows(0).Item(39)
            Trazabilidad.ButtonVer.Text = dataset1.Tables(0).Rows(0).Item(39)
            Dim i As Integer
            Trazabilidad.ComboBoxTipo.SelectedIndex = -1
            For i = 0 To Trazabilidad.ComboBoxTipo.Items.Count - 1
                ' Tipo matches on the item's start, while Especie, Raza and Categoria match on the
                ' item's end, Raza and Categoria on the space before the code too. Setting i to Count
                ' stops the loop at the first match. With no match, nothing is selected.
                If Trazabilidad.ComboBoxTipo.Items(i).ToString.StartsWith(dataset1.Tables(0).Rows(0).Item(4)) Then
                    Trazabilidad.ComboBoxTipo.SelectedIndex = i
                    i = Trazabilidad.ComboBoxTipo.Items.Count
                End If
            Next
            Trazabilidad.TextBoxCracteristica.Text = dataset1.Tables(0).Rows(0).Item(6)
            Trazabilidad.TextBoxEano.Text = ""
            Trazabilidad.TextBoxEmes.Text = ""
            Trazabilidad.TextBoxEdia.Text = ""
            ' Clearing Especie also empties the Raza and Categoria lists.
            Trazabilidad.ComboBoxEspecie.SelectedIndex = -1
            For i = 0 To Trazabilidad.ComboBoxEspecie.Items.Count - 1
                If Trazabilidad.ComboBoxEspecie.Items(i).ToString.EndsWith(dataset1.Tables(0).Rows(0).Item(9).ToString.Trim) Then
                    Trazabilidad.ComboBoxEspecie.SelectedIndex = i
                    i = Trazabilidad.ComboBoxEspecie.Items.Count
                End If
            Next

            ' These searches come after Especie is selected, because clearing Especie empties the
            ' Raza and Categoria lists.
            For i = 0 To Trazabilidad.ComboBoxRaza.Items.Count - 1
                If Trazabilidad.ComboBoxRaza.Items(i).ToString.EndsWith(" " & dataset1.Tables(0).Rows(0).Item(10).ToString.Trim) Then
                    Trazabilidad.ComboBoxRaza.SelectedIndex = i
                    i = Trazabilidad.ComboBoxRaza.Items.Count
                End If
            Next
            For i = 0 To Trazabilidad.ComboBoxCategoria.Items.Count - 1
                If Trazabilidad.ComboBoxCategoria.Items(i).ToString.EndsWith(" " & dataset1.Tables(0).Rows(0).Item(11).ToString.Trim) Then
                    Trazabilidad.ComboBoxCategoria.SelectedIndex = i
                    i = Trazabilidad.ComboBoxCategoria.Items.Count
                End If
            Next

            ' A null date in column 17 or 7 would throw here, and the catch would report it before
            ' Trazabilidad is shown.
            Trazabilidad.DateTimePickerFid.Value = dataset1.Tables(0).Rows(0).Item(17)
            Trazabilidad.DateTimePicker1.Value = dataset1.Tables(0).Rows(0).Item(7)

            Trazabilidad.Show()
            Me.Hide()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected record after the user confirms. The WHERE clause includes PDA=1, so
    ''' only records created on this device can be removed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim conector As New SqlServerCe.SqlCeConnection
        Try
            Dim adaptador As New SqlServerCe.SqlCeDataAdapter
            Dim Comando As New SqlServerCe.SqlCeCommand
            Dim dataset1 As New DataSet
            conector.ConnectionString = Login.PDAConeccion
            Comando.Connection = conector
            If MessageBox.Show("Se eliminará permanentemente el registro seleccionado...  " + vbCrLf + "¿DESEA CONTINUAR?", "?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                Comando.CommandText = "DELETE FROM ANIMALES_PADRON WHERE CODIGO_TECNICO=@codigo AND PDA=1"
                Comando.Parameters.Add(New SqlServerCe.SqlCeParameter("@codigo", CStr(DataGrid1.Item(DataGrid1.CurrentRowIndex, 0))))
                conector.Open()
                ' Zero affected rows means no PDA=1 row has this code, and the user is told why
                ' the record stays.
                If Comando.ExecuteNonQuery = 0 Then
                    MessageBox.Show("No se puede eliminar el Predio porque esta registrado en el servidor de ELLADEX...")
                End If
                conector.Close()
            End If
        Catch ex As Exception
            ' The connection is closed here too, since the failure may have come after Open.
            conector.Close()
            MessageBox.Show(ex.ToString)
        End Try
        ' Runs on every path, whether the delete was confirmed, cancelled or failed.
        Predios.irTraza()
    End Sub

End Class
