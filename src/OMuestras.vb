''' <summary>
''' Adds a sample to the occurrence shown in BaseOm, which fills the boxes.
''' </summary>
Public Class OMuestras

    ''' <summary>
    ''' Load sets only the date format. The disease list is filled by CargarEnfermedad, not here.
    ''' </summary>
    Private Sub OMuestras_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        ' The custom format changes only how the date is shown. DateTimePicker1.Value stays a Date
        ' and is passed to the INSERT as a parameter, so it is never parsed from this text.
        DateTimePicker1.CustomFormat = "dd/MM/yyyy"
    End Sub

    ''' <summary>
    ''' Lists the diseases, as VactivaNuevo's Load does; their tests are listed when one is chosen.
    ''' </summary>
    Public Sub CargarEnfermedad()
        ' With two columns, Listar makes each item the name, 60 spaces and the code. DISTINCT
        ' lists each name and code pair once, however many rows of the table carry it.
        Listar(ComboBoxEnfermedad, Consultar("SELECT DISTINCT NOMB_ENFE_TEA, CODI_ENFE_TEA FROM ESPECIES_ENFERMEDAD ORDER BY NOMB_ENFE_TEA"))
        ' Clearing the tests keeps a test of an earlier disease from being saved with a new one.
        ' The list is refilled only when a disease is chosen.
        ComboBoxPrueba.Items.Clear()
    End Sub

    Private Sub ComboBoxEnfermedad_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEnfermedad.SelectedIndexChanged
        ' When no disease is chosen, Convert.ToString(Nothing) gives "". Codigo of "" is "", so no
        ' test matches and the test list stays empty.
        Listar(ComboBoxPrueba, Consultar("SELECT NOMB_PRUE_TPD, CODI_PRUE_TPD FROM PRUEBA_DIAGNOSTICAS WHERE CODI_ENFE_TEA=@p0 ORDER BY NOMB_PRUE_TPD", Codigo(Convert.ToString(ComboBoxEnfermedad.SelectedItem))))
    End Sub

    ''' <summary>
    ''' Grabar adds the sample as the occurrence's next one, with PDA = '1', then returns to the
    ''' occurrence's samples, reloaded.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Every missing choice adds its own line, and the lines are shown together in one message.
        ' ID, Edad and Sexo are not checked: an empty Edad goes in as Val("") = 0.
        Dim text As String = ""
        If ComboBoxEnfermedad.Text = "" Then
            text += "* Seleccione una Enfermedad." & ControlChars.NewLine
        End If
        If ComboBoxPrueba.Text = "" Then
            text += "* Seleccione una Prueba." & ControlChars.NewLine
        End If
        If ComboBoxEspecie.Text = "" Then
            text += "* Seleccione una Especie." & ControlChars.NewLine
        End If
        If ComboBoxMuestra.Text = "" Then
            text += "* Seleccione una Muestra." & ControlChars.NewLine
        End If
        If TextBoxCantidad.Text = "" Then
            text += "* El campo Cantidad esta vacio." & ControlChars.NewLine
        End If
        If text.Length > 0 Then
            MessageBox.Show(text)
            Exit Sub
        End If

        Try
            ' The new sample number is the occurrence's current sample count plus one. For
            ' example, with 3 samples already stored the new one is numbered 4. It is stored as
            ' text in CODI_MUES_NOT.
            Dim muestra As Integer = Val(Consultar("SELECT COUNT(*) FROM NOTIFICACIONES_TOMA_MUESTRAS WHERE CODI_NOTI_NOE=@p0", TextBoxOcurrencia.Text).Rows(0).Item(0).ToString) + 1
            ' Each value binds to @p0 to @p11 by its position in this list. Codigo keeps the text
            ' after the last space of an item, and CodigoInicial keeps the text before the first
            ' space.
            Ejecutar("INSERT INTO NOTIFICACIONES_TOMA_MUESTRAS (CODI_NOTI_NOE, CODI_MUES_NOT, IDEN_ANIM_NOT, CANT_MUES_NOT, EDAD_MUES_NOT, " & _
                "FECH_COLE_NOT, SEXO_MUES_NOT, CODI_ENFE_TEA, ESPE_ANIM_ANI, CODI_PRUE_TPD, CODI_TIPO_MUE, PDA) " & _
                "values(@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)", _
                TextBoxOcurrencia.Text, muestra.ToString, TextBoxID.Text, Val(TextBoxCantidad.Text), Val(TextBoxEdad.Text), _
                DateTimePicker1.Value, CodigoInicial(ComboBoxSexo.Text), Codigo(ComboBoxEnfermedad.Text), Codigo(ComboBoxEspecie.Text), _
                Codigo(ComboBoxPrueba.Text), Codigo(ComboBoxMuestra.Text), "1")

            ' IrOm takes the occurrence code again from OcurrenciasBase's current grid row, so
            ' that row must still be the occurrence this sample was added to.
            OcurrenciasBase.IrOm()
            Me.Hide()
        Catch ex As Exception
            ' Any failure, such as a SQL CE error, shows the whole exception and keeps this form
            ' open with its fields.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Cancelling returns to BaseOm without reloading its grid.
        BaseOm.Show()
        Me.Hide()
    End Sub
End Class
