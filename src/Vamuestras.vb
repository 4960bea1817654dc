''' <summary>
''' Adds a sample to the ficha shown in VamuestrasBase, which fills the lists and boxes.
''' </summary>
Public Class Vamuestras

    ''' <summary>
    ''' Procedencia is filled once, at the first Load, so the departamento list is not read again
    ''' each time the form is shown.
    ''' </summary>
    Private Sub Vamuestras_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        ' Procedencia lists the departamentos, each item ending in its code.
        Listar(ComboBoxProcedencia, Consultar("SELECT NOMB_DPTO_DPT, CODI_DEPA_DPT FROM TDEPARTAMENTOS ORDER BY NOMB_DPTO_DPT"))
    End Sub

    ''' <summary>
    ''' Listar clears the breed and category lists before refilling them, so after a change of
    ''' species no breed or category of the old species is left to choose.
    ''' </summary>
    Private Sub ComboBoxEspecie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEspecie.SelectedIndexChanged
        ListarRazas(ComboBoxEspecie, ComboBoxRaza, ComboBoxCategoria)
    End Sub

    ''' <summary>
    ''' Shows the ficha's tests (VIGILANCIA_ACTIVA_PRUEBAS rows), as VactivaNuevo.cargarMuestras does:
    ''' columns 5 and 6 are the disease and test names.
    ''' </summary>
    Public Sub cargarMuestras(ByVal dtset As DataSet)
        ' The grid gets its own three-column table. Only columns 5 and 6 of the first table of
        ' dtset are shown, with N numbering its rows from 1.
        Dim tabla1 As New DataTable("tabla1")
        tabla1.Columns.Add("N")
        tabla1.Columns.Add("Enfermedad")
        tabla1.Columns.Add("Prueba")
        ' For example, two rows give N values "1" and "2". An empty first table leaves the grid
        ' with headers and no rows.
        For i As Integer = 0 To dtset.Tables(0).Rows.Count - 1
            tabla1.Rows.Add(New Object() {(i + 1).ToString(), dtset.Tables(0).Rows(i).Item(5), dtset.Tables(0).Rows(i).Item(6)})
        Next
        DataGrid1.DataSource = tabla1
    End Sub

    ''' <summary>
    ''' Grabar adds the sample as the ficha's next one, each field's code in the column
    ''' VamuestrasBase.Button2_Click_1 reads it from, then returns to the ficha's samples, reloaded.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Only tipo de muestra, especie and cantidad are required. Sexo, raza, categoria, tiempo
        ' and procedencia may be empty, and then Codigo or CodigoInicial store "".
        Dim text As String = ""
        If ComboBoxTipoMuestra.Text = "" Then
            text += "* Seleccione un Tipo de Muestra." & ControlChars.NewLine
        End If
        If ComboBoxEspecie.Text = "" Then
            text += "* Seleccione una Especie." & ControlChars.NewLine
        End If
        If TextBoxCantidad.Text = "" Then
            text += "* El campo Cantidad esta vacio." & ControlChars.NewLine
        End If
        If text.Length > 0 Then
            MessageBox.Show(text)
            Exit Sub
        End If

        Try
            ' The sample number is the ficha's current sample count plus one. For example, a ficha
            ' with 2 samples gets 3.
            Dim muestra As Integer = Val(Consultar("SELECT COUNT(*) FROM VIGILANCIA_ACTIVA_MUESTRAS WHERE CODI_FICHA_SIT=@p0", TextBoxVigilancia.Text).Rows(0).Item(0).ToString) + 1
            ' The number goes in as text in CODI_MUES_ANT and as a number in SECU_SECU_MUE.
            ' ANNO_FECH_SIT is the year of the collection date, and the producer code comes from
            ' VigilanciaBase's box. A farm box shorter than 10 characters, or a sede text shorter
            ' than 3, makes Substring throw before anything is inserted.
            Ejecutar("INSERT INTO VIGILANCIA_ACTIVA_MUESTRAS (CODI_FICHA_SIT, CODI_MUES_ANT, SECU_SECU_MUE, ANNO_FECH_SIT, CODI_SEDE_SED, " & _
                "TIPO_MUES_MUE, FECH_CREA, EDAD_MUES_MUE, SEXO_MUES_MUE, RAZA_MUES_MUE, CATE_ANIM_CAT, CANT_MUES_MUE, CODI_PROD_PRO, " & _
                "TIPO_IDEN_ANIM, ESPE_ANIM_ANI, CODI_PRED_PRE, UNID_TIEM_TIE, PDA, FECH_COLE_MUE, CODIGO_DEPARTAMENTO, IDEN_ANIM_MUE) " & _
                "values(@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20)", _
                TextBoxVigilancia.Text, muestra.ToString, muestra, DateTimePicker1.Value.Year.ToString, Login.ComboBoxSede.Text.Substring(0, 3), _
                Codigo(ComboBoxTipoMuestra.Text), Date.Now, Val(TextBoxEdad.Text), CodigoInicial(ComboBoxSexo.Text), Codigo(ComboBoxRaza.Text), _
                Codigo(ComboBoxCategoria.Text), Val(TextBoxCantidad.Text), VigilanciaBase.TextBoxCodPro.Text, CodigoInicial(ComboBoxTipoIden.Text), _
                Codigo(ComboBoxEspecie.Text), TextBoxPredio.Text.Substring(0, 10), CodigoInicial(ComboBoxTiempo.Text), 1, DateTimePicker1.Value, _
                Codigo(ComboBoxProcedencia.Text), TextBoxRoia.Text)

            ' irMuestras reloads the ficha's samples. This form is hidden only after that reload
            ' succeeds.
            VigilanciaBase.irMuestras()
            Me.Hide()
        Catch ex As Exception
            ' On any failure nothing after the failing step runs, and the form stays open with the
            ' entered values.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Cancelling returns to VamuestrasBase without adding a sample or reloading its list.
        VamuestrasBase.Show()
        Me.Hide()
    End Sub
End Class
