' Lists a producer's farms in DataGrid1 and opens the screens that create, edit, delete or drill
' into one farm. Column 0 of the selected row holds the farm code and column 1 its name. The code
' is the SQL parameter for each query run through the Login.PDAConeccion connection string.
' Results are written straight into the controls of the target form (EditarPredio, Traza,
' VigilanciaBase or OcurrenciasBase), which is then shown, and this form is hidden. The resolucion
' factor computed on Load is needed by every module method that sizes grid columns.
Imports System.Data.SqlServerCe

Public Class Predios
    ''' <summary>
    ''' Ratio of the current autoscale dimensions to 96 DPI, width and height separately; grid
    ''' column widths are multiplied by it.
    ''' </summary>
    Private resolucion As SizeF

    Private Sub Predios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' At 192 DPI this gives 2.0, so a 58-pixel column becomes 116 pixels; at 96 DPI it is 1.0
        ' and widths stay unchanged.
        resolucion = New SizeF(CurrentAutoScaleDimensions.Width / 96, CurrentAutoScaleDimensions.Height / 96)
    End Sub

    Private Sub TextBoxDni_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Productores.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Prepares EditarPredio for a new farm: proposes the next farm code, copies the current
    ''' producer and clears every other field before showing it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim adaptador1 As New SqlCeDataAdapter
            Dim conexion1 As New SqlCeConnection
            Dim comando1 As New SqlCeCommand
            Dim dataset0 As New DataSet
            Dim dataset2 As New DataSet

            conexion1.ConnectionString = Login.PDAConeccion
            comando1.Connection = conexion1
            ' Only rows with PDA = 1 are considered, so the proposed code continues the local
            ' numbering rather than codes that came from elsewhere.
            comando1.CommandText = "SELECT CODI_PRED_PRE FROM PREDIOS_PADRON WHERE PDA = 1 ORDER BY CODI_PRED_PRE DESC"

            adaptador1.SelectCommand = comando1
            ' The maxRecords argument of 1 keeps just the first row of the descending order, which
            ' is the highest existing code.
            adaptador1.Fill(dataset0, 0, 1, "PREDIOS_PADRON")
            If dataset0.Tables("PREDIOS_PADRON").Rows.Count > 0 Then
                ' The stored code plus one, so a highest code of 9000000005 proposes 9000000006.
                EditarPredio.TextBoxCodPre.Text = Val(dataset0.Tables("PREDIOS_PADRON").Rows(0).Item(0) + 1).ToString
            Else
                ' With no PDA rows yet, numbering starts at this fixed first code.
                EditarPredio.TextBoxCodPre.Text = "9000000001"
            End If
            EditarPredio.Text = "Nuevo Predio."
            ' The new farm is tied to the producer currently shown on this form.
            EditarPredio.TextBoxCodigo.Text = TextBoxCodPro.Text
            EditarPredio.TextBoxProductor.Text = TextBoxNomPro.Text
            EditarPredio.TextBoxNombrePredio.Text = ""
            EditarPredio.TextBoxArea.Text = ""
            ' Fresh default choices for a new record, the same ones the edit path sets before
            ' reading stored flags.
            EditarPredio.RadioButtonRural.Checked = True
            EditarPredio.CheckBoxPropietario.Checked = True
            EditarPredio.RadioButtonPredio.Checked = True
            EditarPredio.CheckBoxNombre.Checked = False
            EditarPredio.TextBoxAltitud.Text = ""
            EditarPredio.TextBoxLatitud.Text = ""
            EditarPredio.TextBoxLongitud.Text = ""
            EditarPredio.TextBoxUdepartamento.Text = ""
            EditarPredio.TextBoxUdireccion.Text = ""
            EditarPredio.TextBoxUdistrito.Text = ""
            EditarPredio.TextBoxUprovincia.Text = ""
            EditarPredio.RadioButtonPpersonales.Checked = True
            EditarPredio.TextBoxAmaterno.Text = ""
            EditarPredio.TextBoxApaterno.Text = ""
            EditarPredio.TextBoxNombres.Text = ""
            EditarPredio.TextBoxDireccion.Text = ""

            ' A failure while resetting the location combo boxes is swallowed so the form still
            ' opens.
            Try
                EditarPredio.ComboBoxProvincia.Items.Clear()
                EditarPredio.ComboBoxDistrito.Items.Clear()
                EditarPredio.ComboBoxDepartamento.SelectedIndex = -1
            Catch ex As Exception

            End Try

            EditarPredio.Show()
            Me.Hide()

        Catch ex As Exception
            ' Any other failure shows the full exception text, and this form stays visible because
            ' Hide is never reached.
            System.Windows.Forms.MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Traza screen for the selected farm, listing its animals with their codes,
    ''' descriptions and photos. Hiding this form is left to the caller.
    ''' </summary>
    Public Sub irTraza()
        Traza.TextBoxCodPro.Text = Me.TextBoxCodPro.Text
        Traza.TextBoxNomPro.Text = Me.TextBoxNomPro.Text
        ' Shown as "code-name", for example "9000000003-LA PAMPA".
        Traza.TextBoxPredio.Text = Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0) + "-" + Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 1)
        Dim adaptador As New SqlCeDataAdapter
        Dim conexion1 As New SqlCeConnection
        Dim comando As New SqlCeCommand
        Dim dataset2 As New DataSet
        conexion1.ConnectionString = Login.PDAConeccion
        comando.Connection = conexion1
        comando.CommandText = "SELECT CODIGO_TECNICO as Codigo, CODIGO_TECNICO+ ' - '+ TIPO_IDEN_ANI as Descripción, FOTO_ANIMAL AS Foto FROM ANIMALES_PADRON WHERE CODI_PRED_PRE=@codigo"
        ' The farm code from column 0 of the selected row filters the animals.
        comando.Parameters.Add(New SqlCeParameter("@codigo", Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0)))
        adaptador.SelectCommand = comando
        ' Fill opens and closes the connection itself, so no explicit Open is needed for reads.
        adaptador.Fill(dataset2, "ANIMALES_PADRON")

        Traza.DataGrid1.DataSource = dataset2.Tables(0)
        ' The row count of the loaded table is shown as the number of records.
        Traza.TextBoxRegistros.Text = dataset2.Tables(0).Rows.Count.ToString

        Dim tablestyle1 As New DataGridTableStyle
        ' MappingName must equal the table name given to Fill so the grid applies this style to
        ' the bound table.
        tablestyle1.MappingName = "ANIMALES_PADRON"
        Traza.DataGrid1.TableStyles.Clear()
        Traza.DataGrid1.TableStyles.Add(tablestyle1)
        ' Column styles are found by the aliases in the SELECT, so changing an alias means
        ' changing these lookups too.
        Traza.DataGrid1.TableStyles("ANIMALES_PADRON").GridColumnStyles("Codigo").Width = 58 * resolucion.Width
        Traza.DataGrid1.TableStyles("ANIMALES_PADRON").GridColumnStyles("Descripción").Width = 200 * resolucion.Width
        Traza.DataGrid1.TableStyles("ANIMALES_PADRON").GridColumnStyles("Foto").Width = 200 * resolucion.Width
        Traza.Show()
    End Sub

    ''' <summary>
    ''' Fills VigilanciaBase with the selected farm and its surveillance sheets ordered by sheet
    ''' code, then shows it; the caller hides this form.
    ''' </summary>
    Public Sub irVigilancia()
        VigilanciaBase.TextBoxCodPro.Text = Me.TextBoxCodPro.Text
        VigilanciaBase.TextBoxNomPro.Text = Me.TextBoxNomPro.Text
        VigilanciaBase.TextBoxPredio.Text = Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0) + "-" + Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 1)

        Dim adaptador As New SqlCeDataAdapter
        Dim conexion1 As New SqlCeConnection
        Dim comando As New SqlCeCommand
        Dim dataset2 As New DataSet
        conexion1.ConnectionString = Login.PDAConeccion
        comando.Connection = conexion1
        comando.CommandText = "SELECT CODI_FICHA_SIT as Codigo, FLAG_TECN_SIT as Tecnificada, TIPO_VIGI_ACT AS Motivo FROM VIGILANCIA_ACTIVA WHERE CODI_PRED_PRE=@codigo ORDER BY CODI_FICHA_SIT"
        comando.Parameters.Add(New SqlCeParameter("@codigo", Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0)))
        adaptador.SelectCommand = comando
        ' At most 1000 sheets are loaded, starting from the first in code order.
        adaptador.Fill(dataset2, 0, 1000, "VIGILANCIA_ACTIVA")
        VigilanciaBase.DataGrid1.DataSource = dataset2.Tables(0)

        Dim tablestyle1 As New DataGridTableStyle
        tablestyle1.MappingName = "VIGILANCIA_ACTIVA"
        VigilanciaBase.DataGrid1.TableStyles.Clear()
        VigilanciaBase.DataGrid1.TableStyles.Add(tablestyle1)
        VigilanciaBase.DataGrid1.TableStyles("VIGILANCIA_ACTIVA").GridColumnStyles("Codigo").Width = 58 * resolucion.Width
        VigilanciaBase.DataGrid1.TableStyles("VIGILANCIA_ACTIVA").GridColumnStyles("Tecnificada").Width = 200 * resolucion.Width
        VigilanciaBase.DataGrid1.TableStyles("VIGILANCIA_ACTIVA").GridColumnStyles("Motivo").Width = 30 * resolucion.Width

        VigilanciaBase.Show()

    End Sub

    ''' <summary>
    ''' Fills OcurrenciasBase with the producer, the farm and its notifications, then shows it and
    ''' hides this form itself.
    ''' </summary>
    Public Sub irOcurrencias()
        OcurrenciasBase.TextBoxProductor.Text = Me.TextBoxCodPro.Text + "-" + Me.TextBoxNomPro.Text
        OcurrenciasBase.TextBoxPredio.Text = Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0) + "-" + Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 1)

        Dim adaptador As New SqlCeDataAdapter
        Dim conexion1 As New SqlCeConnection
        Dim comando As New SqlCeCommand
        Dim dataset2 As New DataSet
        conexion1.ConnectionString = Login.PDAConeccion
        comando.Connection = conexion1
        comando.CommandText = "SELECT CODI_NOTI_NOE AS Codigo, EMPLEADO_NOMBRE as Personal, FECH_NOTI_NOE as Fecha, TIPO_CRIA_NOE AS Tipo, CODI_ENFE_TEA as Sospecha FROM NOTIFICACIONES_REGISTROS WHERE CODI_PRED_PRE=@codigo ORDER BY CODI_NOTI_NOE"
        comando.Parameters.Add(New SqlCeParameter("@codigo", Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0)))
        adaptador.SelectCommand = comando
        ' Only the first 20 notifications in code order are loaded.
        adaptador.Fill(dataset2, 0, 20, "NOTIFICACIONES_REGISTROS")
        OcurrenciasBase.DataGrid1.DataSource = dataset2.Tables(0)

        Dim tablestyle1 As New DataGridTableStyle
        tablestyle1.MappingName = "NOTIFICACIONES_REGISTROS"
        OcurrenciasBase.DataGrid1.TableStyles.Clear()
        OcurrenciasBase.DataGrid1.TableStyles.Add(tablestyle1)
        OcurrenciasBase.DataGrid1.TableStyles("NOTIFICACIONES_REGISTROS").GridColumnStyles("Codigo").Width = 58 * resolucion.Width
        OcurrenciasBase.DataGrid1.TableStyles("NOTIFICACIONES_REGISTROS").GridColumnStyles("Personal").Width = 130 * resolucion.Width
        OcurrenciasBase.DataGrid1.TableStyles("NOTIFICACIONES_REGISTROS").GridColumnStyles("Fecha").Width = 50 * resolucion.Width
        OcurrenciasBase.DataGrid1.TableStyles("NOTIFICACIONES_REGISTROS").GridColumnStyles("Tipo").Width = 15 * resolucion.Width
        OcurrenciasBase.DataGrid1.TableStyles("NOTIFICACIONES_REGISTROS").GridColumnStyles("Sospecha").Width = 15 * resolucion.Width

        OcurrenciasBase.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Routes to the module screen named by the button's own text, so that text must match one of
    ''' these case labels exactly.
    ''' </summary>
    Private Sub ButtonModulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModulo.Click
        Try
            Select Case Me.ButtonModulo.Text
                Case "Trazabilidad"
                    Call irTraza()
                Case "Vigilancia Activa"
                    Call irVigilancia()
                Case "Ocurrecias"
                    ' The screen is shown before its data is loaded; irOcurrencias shows it again
                    ' once the grid is filled.
                    OcurrenciasBase.Show()
                    Call irOcurrencias()

            End Select
            ' Runs after whichever branch was taken. An exception in a branch skips it and is
            ' shown instead.
            Me.Hide()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Productores.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Opens EditarPredio with whatever values it last held, without resetting or loading a farm.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        EditarPredio.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Loads the selected farm from PREDIOS_PADRON into EditarPredio for editing, including its
    ''' location names, then swaps forms.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim adaptador As New SqlCeDataAdapter
        Dim conexion1 As New SqlCeConnection
        Dim comando As New SqlCeCommand
        Dim dataset1 As New DataSet
        Dim dataset2 As New DataSet
        ' With no farm chosen (an empty grid, or the desktop grid's empty new-row line), Editar
        ' does nothing.
        If Me.DataGrid1.CurrentRowIndex < 0 OrElse IsDBNull(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0)) Then Exit Sub
        EditarPredio.TextBoxCodigo.Text = Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0)

        conexion1.ConnectionString = Login.PDAConeccion
        comando.Connection = conexion1
        comando.CommandText = "SELECT * FROM PREDIOS_PADRON WHERE CODI_PRED_PRE=@codigo"
        comando.Parameters.Add(New SqlCeParameter("@codigo", Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0)))
        adaptador.SelectCommand = comando
        ' Without a table name the result is the first table, read as Tables(0).
        adaptador.Fill(dataset1)
        EditarPredio.Text = "Editar Predio."
        EditarPredio.TextBoxCodigo.Text = Me.TextBoxCodPro.Text
        EditarPredio.TextBoxProductor.Text = Me.TextBoxNomPro.Text
        ' Fields are read by column position in PREDIOS_PADRON, so reordering that table's columns
        ' changes what lands in each box.
        EditarPredio.TextBoxCodPre.Text = dataset1.Tables(0).Rows(0).Item(1).ToString
        EditarPredio.TextBoxNombrePredio.Text = dataset1.Tables(0).Rows(0).Item(5).ToString
        EditarPredio.TextBoxArea.Text = dataset1.Tables(0).Rows(0).Item(6).ToString
        EditarPredio.RadioButtonRural.Checked = True
        EditarPredio.CheckBoxPropietario.Checked = True
        EditarPredio.RadioButtonPredio.Checked = True
        ' Val turns an empty or non-numeric value into 0 instead of throwing.
        Dim latitud As Double = Val(dataset1.Tables(0).Rows(0).Item(12).ToString)
        Dim longitud As Double = Val(dataset1.Tables(0).Rows(0).Item(13).ToString)

        ' Coordinates stored scaled by 1000 are brought back to degrees: longitude -77042.5 and
        ' latitude -12046 become -77.0425 and -12.046. Only the longitude decides whether both are
        ' divided.
        If longitud < -1000 Then
            latitud = latitud / 1000
            longitud = longitud / 1000
        End If

        EditarPredio.TextBoxAltitud.Text = dataset1.Tables(0).Rows(0).Item(14).ToString
        EditarPredio.TextBoxLatitud.Text = latitud
        EditarPredio.TextBoxLongitud.Text = longitud
        EditarPredio.TextBoxUdireccion.Text = dataset1.Tables(0).Rows(0).Item(35).ToString
        EditarPredio.RadioButtonPpersonales.Checked = True
        Try
            ' The name is split at its first space into paternal and maternal surnames, so "PEREZ
            ' GOMEZ LOPEZ" gives "PEREZ" and "GOMEZ LOPEZ". If there is no space, IndexOf returns
            ' -1 and Substring throws, and the whole name is the paternal surname.
            EditarPredio.TextBoxApaterno.Text = dataset1.Tables(0).Rows(0).Item(15).ToString.Trim.Substring(0, dataset1.Tables(0).Rows(0).Item(15).ToString.Trim.IndexOf(" "))
            EditarPredio.TextBoxAmaterno.Text = dataset1.Tables(0).Rows(0).Item(15).ToString.Trim.Substring(dataset1.Tables(0).Rows(0).Item(15).ToString.Trim.IndexOf(" ") + 1, dataset1.Tables(0).Rows(0).Item(15).ToString.Trim.Length - (dataset1.Tables(0).Rows(0).Item(15).ToString.Trim.IndexOf(" ") + 1))
        Catch ex As Exception
            EditarPredio.TextBoxApaterno.Text = dataset1.Tables(0).Rows(0).Item(15).ToString.Trim
            EditarPredio.TextBoxAmaterno.Text = ""
        End Try

        EditarPredio.TextBoxNombres.Text = dataset1.Tables(0).Rows(0).Item(16).ToString
        EditarPredio.TextBoxDireccion.Text = dataset1.Tables(0).Rows(0).Item(19).ToString
        ' Only a trimmed "S" ticks the box; any other value, including empty, leaves it cleared.
        If dataset1.Tables(0).Rows(0).Item(26).ToString.Trim = "S" Then
            EditarPredio.CheckBoxNombre.Checked = True
        Else
            EditarPredio.CheckBoxNombre.Checked = False
        End If
        ' Overrides the default ticked state set above, so only a stored "P" keeps it ticked.
        If dataset1.Tables(0).Rows(0).Item(29).ToString.Trim = "P" Then
            EditarPredio.CheckBoxPropietario.Checked = True
        Else
            EditarPredio.CheckBoxPropietario.Checked = False
        End If
        Try
            ' Joins the department, province and district tables on the farm's own location codes
            ' (the _PRE columns) to get their names.
            comando.CommandText = "SELECT TDEPARTAMENTOS.NOMB_DPTO_DPT, TPROVINCIAS.NOMB_PROV_TPR, TDISTRITOS.NOMB_DIST_TDI FROM TDEPARTAMENTOS, TPROVINCIAS,  TDISTRITOS, PREDIOS_PADRON " + _
                 " WHERE TDEPARTAMENTOS.CODI_DEPA_DPT = TPROVINCIAS.CODI_DEPA_DPT AND TPROVINCIAS.CODI_PROV_TPR = TDISTRITOS.CODI_PROV_TPR AND TDEPARTAMENTOS.CODI_DEPA_DPT = TDISTRITOS.CODI_DEPA_DPT AND " + _
                 " PREDIOS_PADRON.CODI_DEPA_PRE = TDISTRITOS.CODI_DEPA_DPT And PREDIOS_PADRON.CODI_PROV_PRE = TDISTRITOS.CODI_PROV_TPR And PREDIOS_PADRON.CODI_DIST_PRE = TDISTRITOS.CODI_DIST_TDI And " + _
                 " PREDIOS_PADRON.CODI_PRED_PRE=@codigo"
            ' The parameter now takes the farm code read from column 1, and it keeps this value
            ' for the second query below.
            comando.Parameters("@codigo").Value = EditarPredio.TextBoxCodPre.Text
            ' Clearing first makes the new result Tables(0) again, not a second table.
            dataset1.Tables.Clear()
            adaptador.Fill(dataset1)
            EditarPredio.TextBoxUdepartamento.Text = dataset1.Tables(0).Rows(0).Item(0).ToString
            EditarPredio.TextBoxUprovincia.Text = dataset1.Tables(0).Rows(0).Item(1).ToString
            EditarPredio.TextBoxUdistrito.Text = dataset1.Tables(0).Rows(0).Item(2).ToString

            ' Same join, but on the _PRO location columns; these names fill the combo boxes rather
            ' than the text boxes.
            comando.CommandText = "SELECT TDEPARTAMENTOS.NOMB_DPTO_DPT, TPROVINCIAS.NOMB_PROV_TPR, TDISTRITOS.NOMB_DIST_TDI FROM TDEPARTAMENTOS, TPROVINCIAS,  TDISTRITOS, PREDIOS_PADRON " + _
                " WHERE TDEPARTAMENTOS.CODI_DEPA_DPT = TPROVINCIAS.CODI_DEPA_DPT AND TPROVINCIAS.CODI_PROV_TPR = TDISTRITOS.CODI_PROV_TPR AND TDEPARTAMENTOS.CODI_DEPA_DPT = TDISTRITOS.CODI_DEPA_DPT AND " + _
                " PREDIOS_PADRON.CODI_DEPA_PRO = TDISTRITOS.CODI_DEPA_DPT And PREDIOS_PADRON.CODI_PROV_PRO = TDISTRITOS.CODI_PROV_TPR And PREDIOS_PADRON.CODI_DIST_PRO = TDISTRITOS.CODI_DIST_TDI And " + _
                " PREDIOS_PADRON.CODI_PRED_PRE=@codigo"

            dataset1.Tables.Clear()
            adaptador.Fill(dataset1)
            EditarPredio.ComboBoxDepartamento.Text = dataset1.Tables(0).Rows(0).Item(0).ToString
            EditarPredio.ComboBoxProvincia.Text = dataset1.Tables(0).Rows(0).Item(1).ToString
            EditarPredio.ComboBoxDistrito.Text = dataset1.Tables(0).Rows(0).Item(2).ToString
        Catch Ex As Exception
            ' A failure in either location query, such as a farm with no matching location rows,
            ' is shown, but the editor still opens with the fields already filled.
            MessageBox.Show(Ex.ToString)
        End Try

        EditarPredio.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Deletes the selected farm after confirmation, only when no animals reference it and only if
    ''' it is a PDA = 1 row, then calls Productores.IrPredios.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Declared outside the Try so the Catch block can close it.
        Dim conexion1 As New SqlCeConnection
        Try
            Dim adaptador As New SqlCeDataAdapter
            Dim comando As New SqlCeCommand
            Dim dataset0 As New DataSet
            conexion1.ConnectionString = Login.PDAConeccion
            comando.Connection = conexion1
            ' Looks for any animal still linked to this farm; the count decides whether the delete
            ' may proceed.
            comando.CommandText = "SELECT CODI_PRED_PRE FROM ANIMALES_PADRON WHERE CODI_PRED_PRE=@codigo"
            comando.Parameters.Add(New SqlCeParameter("@codigo", Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0)))
            adaptador.SelectCommand = comando
            adaptador.Fill(dataset0)
            If (MessageBox.Show("Se eliminará permanentemente el registro seleccionado...  " + vbCrLf + "¿DESEA CONTINUAR?", _
            "?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK) Then
                ' The confirmation is asked first, and the animal check is applied only after the
                ' user accepts.
                If dataset0.Tables(0).Rows.Count <= 0 Then
                    ' The PDA = 1 condition limits deletion to farms created on this device.
                    comando.CommandText = "DELETE FROM PREDIOS_PADRON WHERE CODI_PRED_PRE=@codigo AND PDA=1"
                    ' ExecuteNonQuery, unlike Fill, needs the connection opened explicitly.
                    conexion1.Open()
                    ' Zero rows affected means the farm exists but is not a PDA = 1 row, so
                    ' nothing was removed.
                    If comando.ExecuteNonQuery = 0 Then
                        MessageBox.Show("No se puede eliminar el Predio porque esta registrado en el servidor de ELLADEX...")
                    End If
                    conexion1.Close()
                Else
                    MessageBox.Show("No se puede eliminar el Predio porque tiene Animales registrados...")
                End If
            End If

        Catch ex As Exception
            conexion1.Close()
            MessageBox.Show(ex.ToString)
        End Try
        ' Runs whether the farm was deleted, kept, cancelled or an error was caught.
        Productores.IrPredios()

    End Sub

End Class
