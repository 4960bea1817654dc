' Builds a new VIGILANCIA_ACTIVA record and its list of requested tests, and saves them to the
' handheld's local SQL Server Compact database. On load the form fills the Enfermedad list.
' Choosing an Enfermedad queries its tests through the same shared command, adapter and DataSet.
' Button1 copies the chosen pair into tabla1, the in-memory list shown in DataGrid1, and Button2
' removes the current row. MenuItem1 checks the header fields, then inserts one VIGILANCIA_ACTIVA
' row plus one VIGILANCIA_ACTIVA_PRUEBAS row per tabla1 row in a single transaction. Codes travel
' at the end of each combo item's text and are cut back out by fixed-length Substring calls, so
' the item format and those offsets must change together.
Imports System.Data.SqlServerCe
Public Class VactivaNuevo
    ''' <summary>
    ''' adapter, connection, command and dtset are shared by the load query and
    ''' ComboBoxEnfermedad_SelectedIndexChanged. The adapter opens and closes the connection itself
    ''' on each Fill, so it is never opened explicitly. MenuItem1_Click builds its own connection
    ''' instead.
    ''' </summary>
    Dim adapter As New SqlCeDataAdapter
    Dim connection As New SqlCeConnection
    Dim command As New SqlCeCommand
    Dim dtset As New DataSet
    ''' <summary>
    ''' Form-level loop counter reused by the Load and ComboBoxEnfermedad loops; cargarMuestras
    ''' declares its own.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' WithEvents lets tabla1_Cambiando and tabla1_Cambio react to every row change. By index,
    ''' column 0 is N, 1 is the Enfermedad name, 2 the Prueba name, 3 (CE) the Enfermedad code and 4
    ''' (CP) the Prueba code; the detail insert and cargarMuestras depend on that order.
    ''' </summary>
    Dim WithEvents tabla1 As New DataTable("tabla1")
    ''' <summary>
    ''' Ratio of the current scaling to 96, applied only to the sizes of ComboBoxEnfermedad and
    ''' ComboBoxPrueba.
    ''' </summary>
    Dim resolucion As SizeF

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        VigilanciaBase.Show()
        Me.Hide()
    End Sub

    Private Sub VactivaNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When the form scales by DPI, a 192-DPI screen gives 192 / 96 = 2, so the 112-pixel width
        ' used later becomes 224.
        resolucion = New SizeF(CurrentAutoScaleDimensions.Width / 96, CurrentAutoScaleDimensions.Height / 96)
        ' Only the picker's Value is saved, so this format affects display only.
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd/MM/yyyy"

        ' The connection string is read from the Login form when this form loads.
        connection.ConnectionString = Login.PDAConeccion
        command.Connection = connection
        adapter.SelectCommand = command

        ' DISTINCT collapses repeated name/code pairs, and ORDER BY sets the list order.
        command.CommandText = "SELECT DISTINCT NOMB_ENFE_TEA, CODI_ENFE_TEA FROM ESPECIES_ENFERMEDAD  " & _
                          "ORDER BY NOMB_ENFE_TEA"
        ' Clearing first makes Tables(0) hold only this query's rows.
        dtset.Tables.Clear()
        adapter.Fill(dtset)

        ComboBoxEnfermedad.Items.Clear()
        For i = 0 To dtset.Tables(0).Rows.Count - 1
            ' Each item is the name, a long run of spaces, then the code. Keeping the code at the
            ' end lets later handlers cut it out by position as the last three characters.
            ComboBoxEnfermedad.Items.Add(dtset.Tables(0).Rows(i).Item(0) + "                                                                           " + dtset.Tables(0).Rows(i).Item(1))
        Next

        ' Tests stay empty until an Enfermedad is chosen.
        ComboBoxPrueba.Items.Clear()

        ' Columns are added as untyped strings, and their order fixes the Item indexes used in
        ' MenuItem1_Click and cargarMuestras.
        tabla1.Columns.Add("N")
        tabla1.Columns.Add("Enfermedad")
        tabla1.Columns.Add("Prueba")
        tabla1.Columns.Add("CE")
        tabla1.Columns.Add("CP")

        ' The handheld's grid has no new-row line, so an empty table shows no rows.
        tabla1.DefaultView.AllowNew = False
        DataGrid1.DataSource = tabla1
        ' The style's MappingName must equal tabla1's table name for the grid to apply it. The
        ' width lines below look up its column styles by column name and throw if a name is
        ' missing.
        Dim ts As New DataGridTableStyle
        ts.MappingName = "tabla1"
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(ts)

        ' Widths are raw pixels, not scaled by resolucion: N is narrow for the row number, the two
        ' names share most of the width, and the three-character codes get 22 each.
        DataGrid1.TableStyles("tabla1").GridColumnStyles("N").Width = 15
        DataGrid1.TableStyles("tabla1").GridColumnStyles("Enfermedad").Width = 120
        DataGrid1.TableStyles("tabla1").GridColumnStyles("Prueba").Width = 120
        DataGrid1.TableStyles("tabla1").GridColumnStyles("CE").Width = 22
        DataGrid1.TableStyles("tabla1").GridColumnStyles("CP").Width = 22
    End Sub

    ''' <summary>
    ''' While focused, the combo spreads to nearly the full width so long items are readable.
    ''' LostFocus and SelectedIndexChanged restore left 66 and width 169, all in raw pixels.
    ''' </summary>
    Private Sub ComboBoxMotivo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxMotivo.GotFocus
        ComboBoxMotivo.Left = 5
        ComboBoxMotivo.Width = 230
    End Sub

    Private Sub ComboBoxMotivo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxMotivo.LostFocus
        ComboBoxMotivo.Left = 66
        ComboBoxMotivo.Width = 169
    End Sub

    ''' <summary>
    ''' Shrinks back at once and moves focus to TextBoxVigilancia, so one pick returns the layout to
    ''' normal.
    ''' </summary>
    Private Sub ComboBoxMotivo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxMotivo.SelectedIndexChanged
        ComboBoxMotivo.Left = 66
        ComboBoxMotivo.Width = 169
        TextBoxVigilancia.Focus()
    End Sub

    Private Sub ComboBoxExplotacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxExplotacion.GotFocus
        ComboBoxExplotacion.Left = 5
        ComboBoxExplotacion.Width = 230
    End Sub

    Private Sub ComboBoxExplotacion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxExplotacion.LostFocus
        ComboBoxExplotacion.Left = 66
        ComboBoxExplotacion.Width = 169
    End Sub

    ''' <summary>
    ''' Same widen-on-focus pattern and pixel values as ComboBoxMotivo.
    ''' </summary>
    Private Sub ComboBoxExplotacion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxExplotacion.SelectedIndexChanged
        ComboBoxExplotacion.Left = 66
        ComboBoxExplotacion.Width = 169
        TextBoxVigilancia.Focus()
    End Sub


    ''' <summary>
    ''' The four detail boxes are usable only while CheckBoxTecnificado is checked. All four are
    ''' unchecked on every change in either direction, so turning it off drops stale marks and
    ''' turning it on starts with none checked.
    ''' </summary>
    Private Sub CheckBoxTecnificado_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxTecnificado.CheckStateChanged
        If CheckBoxTecnificado.Checked = True Then
            CheckBoxAT.Enabled = True
            CheckBoxIns.Enabled = True
            CheckBoxMaq.Enabled = True
            CheckBoxPobl.Enabled = True
        Else
            CheckBoxAT.Enabled = False
            CheckBoxIns.Enabled = False
            CheckBoxMaq.Enabled = False
            CheckBoxPobl.Enabled = False
        End If

        CheckBoxAT.Checked = False
        CheckBoxIns.Checked = False
        CheckBoxMaq.Checked = False
        CheckBoxPobl.Checked = False
    End Sub

    ''' <summary>
    ''' Digits and control characters such as Backspace pass; anything else is swallowed with a
    ''' beep. Each population box below repeats this filter, and Val later turns its text into a
    ''' number, with an empty box giving 0.
    ''' </summary>
    Private Sub TextBoxNgranja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNgranja.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxVOB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxVOB.KeyPress
        If System.Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf System.Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxPOR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPOR.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxAVE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAVE.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxOVI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxOVI.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxEQU_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxEQU.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxOTR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxOTR.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxCAP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCAP.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBoxCSA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCSA.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' InputPanel1 is the on-screen keyboard. While it is up, Panel1 moves to -68 if TextBoxInfCom
    ''' has focus and to -15 otherwise, and it returns to 2 when the keyboard closes.
    ''' </summary>
    Private Sub InputPanel1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputPanel1.EnabledChanged
        If InputPanel1.Enabled = True Then
            If TextBoxInfCom.Focused = True Then
                Panel1.Top = -68
            Else
                Panel1.Top = -15
            End If
        Else
            Panel1.Top = 2
        End If
    End Sub

    ''' <summary>
    ''' Collects every missing field into one message and shows that instead of saving; the inserts
    ''' run only when nothing is missing. The Motivo, Crianza and Explotación combos must have text
    ''' because their codes are cut from its end below.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim text As String = ""
        ' With tabla1 bound, VisibleRowCount is 0 when no test has been added.
        If DataGrid1.VisibleRowCount = 0 Then
            text += "* Selecciones por lo menos una Prueba Solicitada." & ControlChars.NewLine
        End If
        If ComboBoxMotivo.Text = "" Then
            text += "* Seleccione un Motivo." & ControlChars.NewLine
        End If
        If ComboBoxCrianza.Text = "" Then
            text += "* Seleccione un Tipo de Crianza." & ControlChars.NewLine
        End If

        If ComboBoxExplotacion.Text = "" Then
            text += "* Seleccione un Tipo de Explotación." & ControlChars.NewLine
        End If


        If text.Length = 0 Then

            Dim conection As SqlCeConnection
            Dim transaccion As SqlCeTransaction
            Dim comand As SqlCeCommand
            Dim comand2 As SqlCeCommand
            Dim param2 As SqlCeParameter
            Dim dtset As DataSet

            Dim INSTEC As String
            Dim ATEC As String
            Dim MAQTEC As String
            Dim POBLTEC As String
            Dim FLAGTEC As String

            Try
                conection = New SqlCeConnection
                dtset = New DataSet
                conection.ConnectionString = Login.PDAConeccion

                comand = conection.CreateCommand()
                ' 27 columns bound in order to @Param1 through @Param27. Each parameter is added
                ' with its type before Prepare, and values are assigned afterwards.
                comand.CommandText = "INSERT INTO VIGILANCIA_ACTIVA (CODI_FICHA_SIT, " & _
                    "ANNO_FECH_SIT, CODI_SEDE_SED, POBL_BOVI_SIT, POBL_OVIN_SIT, " & _
                    "POBL_CAPR_SIT, POBL_PORC_SIT, POBL_EQUI_SIT, POBL_CAME_SIT, " & _
                    "POBL_AVES_SIT, CODI_PROD_PRO, CODI_PRED_PRE, FLAG_TECN_SIT, " & _
                    "ASES_TECN_SIT, MAQU_TECN_SIT, INST_TECN_SIT, POBL_TECN_SIT, " & _
                    "NUME_GRAN_PRE, TIPO_EXPL_ANI, FECH_REGI_REG, TIPO_VIGI_ACT, " & _
                    "TIPO_CRIA_CRI, FECH_EJEC_FIC, FECH_CREA, PDA, OBSE_VIGI_ACT, " & _
                    "POBL_OTRO_SIT) values(@Param1, @Param2, @Param3, @Param4, " & _
                    "@Param5, @Param6, @Param7, @Param8, @Param9, @Param10, @Param11, " & _
                    "@Param12, @Param13, @Param14, @Param15, @Param16, @Param17, @Param18, " & _
                    "@Param19, @Param20, @Param21, @Param22, @Param23, @Param24, @Param25, " & _
                    "@Param26, @Param27)"

                Dim param As SqlCeParameter
                param = New SqlCeParameter("@Param1", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param2", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param3", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param4", SqlDbType.Int)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param5", SqlDbType.Int)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param6", SqlDbType.Int)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param7", SqlDbType.Int)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param8", SqlDbType.Int)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param9", SqlDbType.Int)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param10", SqlDbType.Int)
                comand.Parameters.Add(param)


                param = New SqlCeParameter("@Param11", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param12", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param13", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param14", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param15", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param16", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param17", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param18", SqlDbType.Int)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param19", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param20", SqlDbType.DateTime)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param21", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param22", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param23", SqlDbType.DateTime)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param24", SqlDbType.DateTime)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param25", SqlDbType.Int)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param26", SqlDbType.NVarChar)
                comand.Parameters.Add(param)

                param = New SqlCeParameter("@Param27", SqlDbType.Int)
                comand.Parameters.Add(param)

                ' FLAG_TECN_SIT gets S or N. Each detail column gets 1 when its box is checked and
                ' an empty string otherwise.
                If CheckBoxTecnificado.Checked = True Then
                    FLAGTEC = "S"
                Else
                    FLAGTEC = "N"
                End If

                If CheckBoxAT.Checked = True Then
                    ATEC = "1"
                Else
                    ATEC = ""
                End If

                If CheckBoxIns.Checked = True Then
                    INSTEC = "1"
                Else
                    INSTEC = ""
                End If

                If CheckBoxMaq.Checked = True Then
                    MAQTEC = "1"
                Else
                    MAQTEC = ""
                End If

                If CheckBoxPobl.Checked = True Then
                    POBLTEC = "1"
                Else
                    POBLTEC = ""
                End If

                conection.Open()
                ' The ficha and its tests are saved together or not at all.
                transaccion = conection.BeginTransaction()
                ' Every command run while the transaction is open must carry it, which is why each
                ' detail command below sets Transaction too.
                comand.Transaction = transaccion
                comand.Prepare()
                comand.Parameters("@Param1").Value = TextBoxVigilancia.Text
                ' The year as text; Substring(0, 4) expects at least four digits.
                comand.Parameters("@Param2").Value = DateTimePicker1.Value.Year.ToString.Substring(0, 4)
                ' The sede code is the first three characters of the sede picked on Login. A
                ' shorter text makes Substring throw, and the Catch below reports it.
                comand.Parameters("@Param3").Value = Login.ComboBoxSede.Text.Substring(0, 3)
                comand.Parameters("@Param4").Value = Val(TextBoxVOB.Text)
                comand.Parameters("@Param5").Value = Val(TextBoxOVI.Text)
                comand.Parameters("@Param6").Value = Val(TextBoxCAP.Text)
                comand.Parameters("@Param7").Value = Val(TextBoxPOR.Text)
                comand.Parameters("@Param8").Value = Val(TextBoxEQU.Text)
                comand.Parameters("@Param9").Value = Val(TextBoxCSA.Text)
                comand.Parameters("@Param10").Value = Val(TextBoxAVE.Text)
                ' The producer code is read from VigilanciaBase at save time.
                comand.Parameters("@Param11").Value = VigilanciaBase.TextBoxCodPro.Text
                ' The predio code is the first 10 characters of TextBoxPredio. A shorter text
                ' throws here, before anything is committed.
                comand.Parameters("@Param12").Value = TextBoxPredio.Text.Substring(0, 10)
                comand.Parameters("@Param13").Value = FLAGTEC
                comand.Parameters("@Param14").Value = ATEC
                comand.Parameters("@Param15").Value = MAQTEC
                comand.Parameters("@Param16").Value = INSTEC
                comand.Parameters("@Param17").Value = POBLTEC
                comand.Parameters("@Param18").Value = Val(TextBoxNgranja.Text)
                ' Codes are cut from the end of the combo text: the last 2 characters for
                ' Explotación and Crianza and the last 1 for Motivo. For example, an item ending
                ' in " 01" stores 01.
                comand.Parameters("@Param19").Value = ComboBoxExplotacion.Text.Substring(ComboBoxExplotacion.Text.Length - 2, 2)
                ' FECH_REGI_REG here and FECH_CREA in Param24 come from two separate Date.Now
                ' reads. FECH_EJEC_FIC gets the date picked by the user.
                comand.Parameters("@Param20").Value = Date.Now
                comand.Parameters("@Param21").Value = ComboBoxMotivo.Text.Substring(ComboBoxMotivo.Text.Length - 1, 1)
                comand.Parameters("@Param22").Value = ComboBoxCrianza.Text.Substring(ComboBoxCrianza.Text.Length - 2, 2)
                comand.Parameters("@Param23").Value = DateTimePicker1.Value
                comand.Parameters("@Param24").Value = Date.Now
                ' PDA is the constant 1, as in each detail row.
                comand.Parameters("@Param25").Value = 1
                comand.Parameters("@Param26").Value = TextBoxInfCom.Text
                comand.Parameters("@Param27").Value = Val(TextBoxOTR.Text)

                comand.ExecuteNonQuery()

                Dim y As Integer
                ' One detail insert per tabla1 row. Rows are never accepted, so a row deleted by
                ' Button2 leaves Rows entirely and is not inserted.
                For y = 0 To tabla1.Rows.Count() - 1

                    ' A fresh command per row, each with its own parameters, all sharing the one
                    ' connection and transaction.
                    comand2 = conection.CreateCommand()

                    comand2.CommandText = "INSERT INTO VIGILANCIA_ACTIVA_PRUEBAS " & _
                        "(CODI_FICHA_SIT, CODI_ENFE_TEA, CODI_PRUE_TPD, FECH_CREA, PDA, " & _
                        "NOMB_ENFE_TEA, NOMB_PRUE_TEA, CODI_PROD_PRO, CODI_PRED_PRE) " & _
                        "values(@Param1, @Param2, @Param3, @Param4, @Param5, @Param6, @Param7, @Param8, @Param9)"

                    param2 = New SqlCeParameter("@Param1", SqlDbType.NVarChar)
                    comand2.Parameters.Add(param2)

                    param2 = New SqlCeParameter("@Param2", SqlDbType.NVarChar)
                    comand2.Parameters.Add(param2)

                    param2 = New SqlCeParameter("@Param3", SqlDbType.NVarChar)
                    comand2.Parameters.Add(param2)

                    param2 = New SqlCeParameter("@Param4", SqlDbType.DateTime)
                    comand2.Parameters.Add(param2)

                    param2 = New SqlCeParameter("@Param5", SqlDbType.Int)
                    comand2.Parameters.Add(param2)

                    param2 = New SqlCeParameter("@Param6", SqlDbType.NVarChar)
                    comand2.Parameters.Add(param2)

                    param2 = New SqlCeParameter("@Param7", SqlDbType.NVarChar)
                    comand2.Parameters.Add(param2)

                    param2 = New SqlCeParameter("@Param8", SqlDbType.NVarChar)
                    comand2.Parameters.Add(param2)

                    param2 = New SqlCeParameter("@Param9", SqlDbType.NVarChar)
                    comand2.Parameters.Add(param2)

                    comand2.Transaction = transaccion
                    comand2.Prepare()
                    comand2.Parameters("@Param1").Value = TextBoxVigilancia.Text
                    ' Codes come from tabla1 columns 3 and 4, names from columns 1 and 2. N in
                    ' column 0 is not saved.
                    comand2.Parameters("@Param2").Value = tabla1.Rows(y).Item(3)
                    comand2.Parameters("@Param3").Value = tabla1.Rows(y).Item(4)
                    comand2.Parameters("@Param4").Value = DateTimePicker1.Value
                    comand2.Parameters("@Param5").Value = 1
                    comand2.Parameters("@Param6").Value = tabla1.Rows(y).Item(1)
                    comand2.Parameters("@Param7").Value = tabla1.Rows(y).Item(2)
                    comand2.Parameters("@Param8").Value = VigilanciaBase.TextBoxCodPro.Text
                    comand2.Parameters("@Param9").Value = TextBoxPredio.Text.Substring(0, 10)
                    comand2.ExecuteNonQuery()

                Next
                ' Reached only after every detail insert succeeded; any exception above skips the
                ' Commit.
                transaccion.Commit()
                conection.Close()

                ' Control returns through Predios.irVigilancia. This form is hidden, not closed,
                ' and its fields and tabla1 are not reset here.
                Predios.irVigilancia()
                Me.Hide()

            Catch ex As Exception
                ' Closing without Commit drops the ficha and any test already inserted.
                conection.Close()
                ' ex.ToString includes the exception type, message and stack trace.
                MessageBox.Show(ex.ToString)
            End Try

        Else
            ' Lists every missing field at once.
            MessageBox.Show(text)
        End If

    End Sub


    ''' <summary>
    ''' Widens only when there is something to pick. With resolucion.Width at 1, the combo grows
    ''' from 112 to 228 pixels.
    ''' </summary>
    Private Sub ComboBoxEnfermedad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEnfermedad.GotFocus
        If ComboBoxEnfermedad.Items.Count > 0 Then
            ComboBoxEnfermedad.Width = 228 * resolucion.Width
        End If
    End Sub

    Private Sub ComboBoxEnfermedad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEnfermedad.LostFocus
        ComboBoxEnfermedad.Width = 112 * resolucion.Width
    End Sub

    Private Sub ComboBoxEnfermedad_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEnfermedad.SelectedIndexChanged
        Try
            ComboBoxEnfermedad.Width = 112 * resolucion.Width
            TextBoxVigilancia.Focus()
            command.CommandText = "SELECT NOMB_PRUE_TPD, CODI_PRUE_TPD FROM PRUEBA_DIAGNOSTICAS " & _
            "WHERE CODI_ENFE_TEA=@CodiEnfe ORDER BY NOMB_PRUE_TPD"
            command.Parameters.Clear()
            command.Parameters.Add(New SqlCeParameter("@CodiEnfe", ComboBoxEnfermedad.Text.Substring(ComboBoxEnfermedad.Text.Length - 3, 3)))
            dtset.Tables.Clear()
            adapter.Fill(dtset)

            ComboBoxPrueba.Items.Clear()
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                ComboBoxPrueba.Items.Add(dtset.Tables(0).Rows(i).Item(0) + "                                                                           " + dtset.Tables(0).Rows(i).Item(1))
            Next

        Catch ex As Exception
            ComboBoxPrueba.Items.Clear()
        End Try


    End Sub

    ''' <summary>
    ''' Moves left while widening so the wider list stays on screen. With resolucion 1, 7 + 228 and
    ''' 121 + 114 both end at 235, so the right edge stays put in both states.
    ''' </summary>
    Private Sub ComboBoxPrueba_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPrueba.GotFocus
        If ComboBoxPrueba.Items.Count > 0 Then
            ComboBoxPrueba.Width = 228 * resolucion.Width
            ComboBoxPrueba.Left = 7 * resolucion.Width
        End If
    End Sub

    Private Sub ComboBoxPrueba_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPrueba.LostFocus
        ComboBoxPrueba.Width = 114 * resolucion.Width
        ComboBoxPrueba.Left = 121 * resolucion.Width
    End Sub

    Private Sub ComboBoxPrueba_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPrueba.SelectedIndexChanged
        ComboBoxPrueba.Width = 114 * resolucion.Width
        ComboBoxPrueba.Left = 121 * resolucion.Width
        TextBoxVigilancia.Focus()
    End Sub

    ''' <summary>
    ''' Replaces tabla1's rows with the tests in dtset.Tables(0), numbering them from 1. Source
    ''' indexes 1 and 2 become the codes and 5 and 6 the names, which matches the column order of
    ''' the detail insert in MenuItem1_Click. Each Add fires the row events, so the grid is unbound
    ''' and rebound once per row.
    ''' </summary>
    Public Sub cargarMuestras(ByVal dtset As DataSet)

        tabla1.Rows.Clear()

        Dim i As Integer
        For i = 0 To dtset.Tables(0).Rows.Count - 1
            tabla1.Rows.Add(New Object() {(i + 1).ToString(), dtset.Tables(0).Rows(i).Item(5), dtset.Tables(0).Rows(i).Item(6), dtset.Tables(0).Rows(i).Item(1), dtset.Tables(0).Rows(i).Item(2)})
        Next

    End Sub

    ''' <summary>
    ''' Mono's grid, bound to a table without a new-row line, fails when that table gains its first
    ''' row and from then on keeps its current row on the first. So it lets go of tabla1 while rows
    ''' change and takes it back after, which also shows the rows it would otherwise miss.
    ''' </summary>
    Private Sub tabla1_Cambiando(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabla1.RowChanging, tabla1.RowDeleting, tabla1.TableClearing
        DataGrid1.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Each event that unbinds the grid in tabla1_Cambiando has its after-event here, so the grid
    ''' is bound again once each change completes.
    ''' </summary>
    Private Sub tabla1_Cambio(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabla1.RowChanged, tabla1.RowDeleted, tabla1.TableCleared
        DataGrid1.DataSource = tabla1
    End Sub

    ''' <summary>
    ''' Empties tabla1. Clear raises TableClearing and TableCleared, so the grid ends bound to the
    ''' empty table.
    ''' </summary>
    Public Sub limpiarTabla()
        tabla1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Adds the chosen pair as a new tabla1 row. The codes are the last three characters of each
    ''' combo text. The names are what remains after dropping the last 77 characters, so the padding
    ''' added at load plus the three-character code must total 77. N is the row count plus one when
    ''' the row is added, so it is not renumbered after a delete. Nothing stops the same pair from
    ''' being added twice. Any exception, such as text shorter than 77 characters, is ignored and
    ''' nothing is added.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If ComboBoxPrueba.Text = "" Or ComboBoxEnfermedad.Text = "" Then
                MessageBox.Show("Seleccione Enfermedad/Prueba.")
            Else
                tabla1.Rows.Add(New Object() {(tabla1.Rows.Count + 1).ToString(), ComboBoxEnfermedad.Text.Substring(0, ComboBoxEnfermedad.Text.Length - 77), ComboBoxPrueba.Text.Substring(0, ComboBoxPrueba.Text.Length - 77), ComboBoxEnfermedad.Text.Substring(ComboBoxEnfermedad.Text.Length - 3, 3), ComboBoxPrueba.Text.Substring(ComboBoxPrueba.Text.Length - 3, 3)})
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    ''' <summary>
    ''' Deletes the row at the grid's current position. The grid is never sorted, so CurrentRowIndex
    ''' matches tabla1's row position. With no rows the index is out of range, and the exception is
    ''' swallowed, leaving the table unchanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            tabla1.Rows.Item(DataGrid1.CurrentRowIndex).Delete()
        Catch ex As Exception

        End Try
    End Sub
End Class
