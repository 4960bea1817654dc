Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlServerCe
''' <summary>
''' Form for recording a sanitary measure on the current occurrence: it validates the entries,
''' inserts one NOTIFICACIONES_ACCIONES row and returns to BaseOms.
''' </summary>
Public Class OMsanitaria


    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Gives the next sequence number for the occurrence in TextBoxOcurrencia by counting its
    ''' existing action rows and adding one; for example, 3 existing rows give 4. It uses its own
    ''' connection, separate from the one used for the insert.
    ''' </summary>
    Function Correlativo()
        Dim da As New SqlCeDataAdapter
        Dim sqlce As SqlCeCommand
        Dim cn As New SqlCeConnection
        Dim ds As New DataSet

        cn.ConnectionString = Login.PDAConeccion
        sqlce = cn.CreateCommand()
        da.SelectCommand = sqlce

        ' The count is filtered by occurrence code, so each occurrence keeps its own numbering
        ' starting at 1.
        sqlce.CommandText = "SELECT COUNT(*) FROM NOTIFICACIONES_ACCIONES WHERE CODI_NOTI_NOE=@Ocurrencia"
        sqlce.Parameters.Add(New SqlCeParameter("@Ocurrencia", TextBoxOcurrencia.Text))
        da.Fill(ds)
        Dim Numero As Integer

        ' The single COUNT cell is read as text and passed through Val; no rows yet gives 0, which
        ' becomes 1.
        Numero = Val(ds.Tables(0).Rows(0).Item(0).ToString) + 1
        Return Numero

    End Function


    ''' <summary>
    ''' Saves the action: checks the required fields, builds a parameterised INSERT, fills it from
    ''' this form and OcurrenciasBase, and on success switches to BaseOms.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Dim Validador As String = ""
        'Validaciones
        If ComboBoxEspecie.Text = "" Then

            Validador += "* Seleccione una Especie." + vbCrLf
        End If

        If ComboBoxMS.Text = "" Then

            Validador += "* Seleccione una Medida Sanitaria." + vbCrLf
        End If
        If TextBoxCantidad.Text = "" Then

            Validador += "* El campo Cantidad esta vacio." + vbCrLf
        End If

        ' All missing-field messages are gathered first, so the user sees every problem in one
        ' message box before anything is written.
        If Validador.Length = 0 Then
            'CONECCION
            Dim Conexion As New SqlCeConnection
            Try

                'SQL COMMAND VARIABLE
                Dim sqlce As SqlCeCommand

                'DATASET
                Dim ds As New DataSet

                'SET CON
                Conexion.ConnectionString = Login.PDAConeccion
                sqlce = Conexion.CreateCommand()

                'SET COMMAND TEXT
                sqlce.CommandText = ("INSERT INTO NOTIFICACIONES_ACCIONES (CODI_NOTI_NOE, SECU_ACCI_NOE, FECH_ACCI_NOE, CODI_MEDI_EPI, NUME_CANT_NOE, NOMB_PROD_NOE, LOTE_VACU_NOE, OBSE_ACCI_NOE, ESPE_ANIM_ANI,  PDA, CODI_PROD_PRO, CODI_PRED_PRE) values(@Param1, @Param2, @Param3, @Param4, @Param5, @Param6, @Param7, @Param8, @Param9, @Param10, @Param11, @Param12)")

                'SET PARAMETERS
                Dim param As SqlCeParameter

                ' The parameters are declared with only a name and type and get their values after
                ' Prepare. Param5 is declared NVarChar even though it receives a number.
                param = New SqlCeParameter("@Param1", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param2", SqlDbType.Int)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param3", SqlDbType.DateTime)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param4", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param5", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param6", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param7", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param8", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param9", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param10", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param11", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)
                param = New SqlCeParameter("@Param12", SqlDbType.NVarChar)
                sqlce.Parameters.Add(param)

                'OPEN CONNECTION
                Conexion.Open()
                ' Prepare runs after Open because it needs an open connection.
                sqlce.Prepare()

                'SET VALUES
                sqlce.Parameters("@Param1").Value = TextBoxOcurrencia.Text
                ' Correlativo is called while this connection is open, so the count is taken just
                ' before the insert.
                sqlce.Parameters("@Param2").Value = Correlativo()
                sqlce.Parameters("@Param3").Value = DateTimePicker1.Value
                ' Only the last two characters of the selected measure are stored as its code, for
                ' example "05" from an entry ending in "05". Text shorter than two characters
                ' throws, and the Catch below handles it.
                sqlce.Parameters("@Param4").Value = ComboBoxMS.Text.Substring(ComboBoxMS.Text.Length - 2, 2)
                ' Val reads the leading digits, so "12" stores 12. The KeyPress handler lets only
                ' digits and control keys into this box.
                sqlce.Parameters("@Param5").Value = Val(TextBoxCantidad.Text)
                sqlce.Parameters("@Param6").Value = TextBoxGenerico.Text
                sqlce.Parameters("@Param7").Value = TextBoxLote.Text
                sqlce.Parameters("@Param8").Value = TextBoxObs.Text
                ' The species code is taken as the last three characters of the combo text.
                sqlce.Parameters("@Param9").Value = ComboBoxEspecie.Text.Substring(ComboBoxEspecie.Text.Length - 3, 3)
                sqlce.Parameters("@Param10").Value = "1"
                ' Producer and property codes are the first ten characters of the boxes on
                ' OcurrenciasBase. Shorter text throws and ends in the Catch.
                sqlce.Parameters("@Param11").Value = OcurrenciasBase.TextBoxProductor.Text.Substring(0, 10)
                sqlce.Parameters("@Param12").Value = OcurrenciasBase.TextBoxPredio.Text.Substring(0, 10)

                'EXECUTE QUERY
                sqlce.ExecuteNonQuery()
                Conexion.Close()

                ' These steps run only if the insert did not throw, so on failure the form stays
                ' open with its entries intact.
                OcurrenciasBase.IrOms()
                BaseOms.Show()
                Me.Hide()

            Catch ex As Exception
                'MANEJO DE ERRORES
                Conexion.Close()
                MessageBox.Show(ex.ToString)
            End Try

        Else
            MessageBox.Show(Validador)
        End If


    End Sub

    ''' <summary>
    ''' Cancels without saving and goes back to BaseOms.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        BaseOms.Show()
        Me.Hide()
    End Sub

    Private Sub Panel1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.GotFocus

    End Sub

    Private Sub OMsanitaria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The picker uses a custom format so the date is shown day first.
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd/MM/yyyy"

    End Sub

    ''' <summary>
    ''' Filters keystrokes for Cantidad: digits and control keys such as Backspace pass through, and
    ''' any other key is dropped with a beep.
    ''' </summary>
    Private Sub TextBoxCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCantidad.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxCantidad.TextChanged

    End Sub
End Class
