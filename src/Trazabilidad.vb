''' <summary>
''' Adds or edits one animal of the farm shown in Traza, which fills the boxes and sets the caption:
''' "Nuevo Registro." adds the animal, "Editar Registro." updates the animal code shown.
''' </summary>
Public Class Trazabilidad

    Private Sub Trazabilidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        DateTimePickerFid.Format = DateTimePickerFormat.Custom
        DateTimePickerFid.CustomFormat = "dd/MM/yyyy"
    End Sub

    Private Sub ComboBoxEspecie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEspecie.SelectedIndexChanged
        ListarRazas(ComboBoxEspecie, ComboBoxRaza, ComboBoxCategoria)
    End Sub

    ''' <summary>
    ''' Grabar writes each field back into the column Traza.Button2_Click_1 reads it from, with PDA = 1,
    ''' then returns to Traza with the farm's animals reloaded.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim text As String = ""
        If TextBoxRoia.Text = "" Then
            text += "* Escriba el ROIA." & ControlChars.NewLine
        End If
        If ComboBoxTipo.Text = "" Then
            text += "* Seleccione un Tipo de Identificación." & ControlChars.NewLine
        End If
        If ComboBoxEspecie.Text = "" Then
            text += "* Seleccione una Especie." & ControlChars.NewLine
        End If
        If text.Length > 0 Then
            MessageBox.Show(text)
            Exit Sub
        End If

        Try
            ' The farm code is the first 10 characters of the farm box, as in VactivaNuevo. It and the
            ' sede code are taken before a new row is added, so a box without them adds none.
            Dim predio As String = TextBoxPredio.Text.Substring(0, 10), sede As String = Login.ComboBoxSede.Text.Substring(0, 3)
            ' A new animal starts as a row with its code and the text columns no field fills.
            If Me.Text = "Nuevo Registro." Then
                Ejecutar("INSERT INTO ANIMALES_PADRON (CODI_ANIM_ANI, COD_PADRE_ANI, COD_MADRE_ANI, EDAD_SEMANA, CODI_PLCA_AVE) values(@p0, @p1, @p1, @p1, @p1)", TextBoxTraza.Text, "")
            End If
            Ejecutar("UPDATE ANIMALES_PADRON SET CODIGO_TECNICO=@p1, CODI_PROD_PRO=@p2, CODI_PRED_PRE=@p3, CODIGO_PREDIO=@p3, CODI_SEDE_SED=@p4, " & _
                "TIPO_IDEN_ANI=@p5, CARA_ANIM_ANI=@p6, ESPE_ANIM_ANI=@p7, RAZA_ANIM_RAZ=@p8, CATE_ANIM_CAT=@p9, MOTIVO_INGRESO=@p10, " & _
                "FECH_NACI_ANI=@p11, FECH_CREA=@p12, EDAD_ANO=@p13, EDAD_MES=@p14, EDAD_DIA=@p15, FOTO_ANIMAL=@p16, PDA=@p17 WHERE CODI_ANIM_ANI=@p0", _
                TextBoxTraza.Text, TextBoxRoia.Text, TextBoxCodigo.Text, predio, sede, _
                CodigoInicial(ComboBoxTipo.Text), TextBoxCracteristica.Text, Codigo(ComboBoxEspecie.Text), Codigo(ComboBoxRaza.Text), _
                Codigo(ComboBoxCategoria.Text), ComboBoxFecha.Text, DateTimePicker1.Value, DateTimePickerFid.Value, _
                TextBoxEano.Text, TextBoxEmes.Text, TextBoxEdia.Text, ButtonVer.Text, 1)

            Predios.irTraza()
            Me.Hide()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Traza.Show()
        Me.Hide()
    End Sub
End Class
