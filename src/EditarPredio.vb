''' <summary>
''' Adds or edits one farm of the producer shown in Predios, which fills the boxes and sets the
''' caption: "Nuevo Predio." adds the farm, "Editar Predio." updates the farm code shown.
''' </summary>
Public Class EditarPredio

    Public Sub New()
        InitializeComponent()
        ' The owner's departamentos are listed here and not in Load, because Predios chooses them by
        ' name before this form is first shown.
        Listar(ComboBoxDepartamento, Consultar("SELECT NOMB_DPTO_DPT FROM TDEPARTAMENTOS ORDER BY NOMB_DPTO_DPT"))
    End Sub

    Private Sub ComboBoxDepartamento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxDepartamento.SelectedIndexChanged
        Listar(ComboBoxProvincia, Consultar("SELECT P.NOMB_PROV_TPR FROM TPROVINCIAS P, TDEPARTAMENTOS D WHERE P.CODI_DEPA_DPT=D.CODI_DEPA_DPT AND D.NOMB_DPTO_DPT=@p0 ORDER BY P.NOMB_PROV_TPR", Convert.ToString(ComboBoxDepartamento.SelectedItem)))
        ComboBoxDistrito.Items.Clear()
    End Sub

    Private Sub ComboBoxProvincia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxProvincia.SelectedIndexChanged
        Listar(ComboBoxDistrito, Consultar("SELECT T.NOMB_DIST_TDI FROM TDISTRITOS T, TPROVINCIAS P, TDEPARTAMENTOS D WHERE P.CODI_DEPA_DPT=D.CODI_DEPA_DPT AND T.CODI_DEPA_DPT=D.CODI_DEPA_DPT AND T.CODI_PROV_TPR=P.CODI_PROV_TPR AND D.NOMB_DPTO_DPT=@p0 AND P.NOMB_PROV_TPR=@p1 ORDER BY T.NOMB_DIST_TDI", Convert.ToString(ComboBoxDepartamento.SelectedItem), Convert.ToString(ComboBoxProvincia.SelectedItem)))
    End Sub

    ''' <summary>
    ''' The departamento, provincia and distrito codes of a location given by its names; empty codes
    ''' when the names match no distrito.
    ''' </summary>
    Private Function Ubicacion(ByVal departamento As String, ByVal provincia As String, ByVal distrito As String) As String()
        Dim tabla As DataTable = Consultar("SELECT D.CODI_DEPA_DPT, P.CODI_PROV_TPR, T.CODI_DIST_TDI FROM TDEPARTAMENTOS D, TPROVINCIAS P, TDISTRITOS T WHERE P.CODI_DEPA_DPT=D.CODI_DEPA_DPT AND T.CODI_DEPA_DPT=D.CODI_DEPA_DPT AND T.CODI_PROV_TPR=P.CODI_PROV_TPR AND D.NOMB_DPTO_DPT=@p0 AND P.NOMB_PROV_TPR=@p1 AND T.NOMB_DIST_TDI=@p2", departamento.Trim.ToUpper, provincia.Trim.ToUpper, distrito.Trim.ToUpper)
        If tabla.Rows.Count = 0 Then Return New String() {"", "", ""}
        Return New String() {tabla.Rows(0).Item(0).ToString, tabla.Rows(0).Item(1).ToString, tabla.Rows(0).Item(2).ToString}
    End Function

    ''' <summary>
    ''' Grabar writes each box back into the column Predios.Button2_Click reads it from, with PDA = 1
    ''' so that Enviar carries the farm, then returns to the producer's farm list, reloaded.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim text As String = ""
        If TextBoxNombrePredio.Text = "" Then
            text += "* Escriba el Nombre del Predio." & ControlChars.NewLine
        End If
        If TextBoxApaterno.Text = "" Then
            text += "* Escriba el Apellido Paterno." & ControlChars.NewLine
        End If
        If TextBoxNombres.Text = "" Then
            text += "* Escriba los Nombres." & ControlChars.NewLine
        End If
        If ComboBoxDistrito.Text = "" Then
            text += "* Seleccione Departamento, Provincia y Distrito." & ControlChars.NewLine
        End If
        If text.Length > 0 Then
            MessageBox.Show(text)
            Exit Sub
        End If

        Try
            Dim predio() As String = Ubicacion(TextBoxUdepartamento.Text, TextBoxUprovincia.Text, TextBoxUdistrito.Text)
            Dim propietario() As String = Ubicacion(ComboBoxDepartamento.Text, ComboBoxProvincia.Text, ComboBoxDistrito.Text)
            Dim nombre As String = "N"
            If CheckBoxNombre.Checked Then nombre = "S"
            Dim condicion As String = ""
            If CheckBoxPropietario.Checked Then condicion = "P"

            ' A new farm starts as a row with its code and the text columns no box fills.
            If Me.Text = "Nuevo Predio." Then
                Ejecutar("INSERT INTO PREDIOS_PADRON (CODI_PRED_PRE, NUME_DOCU_IDE) values(@p0, @p1)", TextBoxCodPre.Text, "")
            End If
            Ejecutar("UPDATE PREDIOS_PADRON SET CODI_PROD_PRO=@p1, CODI_SEDE_SED=@p2, NOMB_PRED_PRE=@p3, AREA_PRED_PRE=@p4, " & _
                "ALTI_PRED_PRE=@p5, LATI_PRE_PRE=@p6, LONG_PRED_PRE=@p7, CODI_DEPA_PRE=@p8, CODI_PROV_PRE=@p9, CODI_DIST_PRE=@p10, " & _
                "DIRECCION=@p11, APEL_PROP_PRE=@p12, NOMB_PROP_PRE=@p13, DIRE_PROP_PRE=@p14, CODI_DEPA_PRO=@p15, CODI_PROV_PRO=@p16, " & _
                "CODI_DIST_PRO=@p17, SINO_NOMB_PRE=@p18, COND_PRED_PRE=@p19, FECH_MODI=@p20, PDA=@p21 WHERE CODI_PRED_PRE=@p0", _
                TextBoxCodPre.Text, TextBoxCodigo.Text, Login.ComboBoxSede.Text.Substring(0, 3), TextBoxNombrePredio.Text, Val(TextBoxArea.Text), _
                Val(TextBoxAltitud.Text), Val(TextBoxLatitud.Text), Val(TextBoxLongitud.Text), predio(0), predio(1), predio(2), _
                TextBoxUdireccion.Text, (TextBoxApaterno.Text.Trim & " " & TextBoxAmaterno.Text.Trim).Trim, TextBoxNombres.Text, TextBoxDireccion.Text, _
                propietario(0), propietario(1), propietario(2), nombre, condicion, Date.Now, 1)

            Productores.IrPredios()
            Me.Hide()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Predios.Show()
        Me.Hide()
    End Sub
End Class
