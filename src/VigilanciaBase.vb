' Lists the surveillance records of one property in DataGrid1, whose first column holds each
' record's code, and its buttons start a new record, open the selected one for editing, delete it
' or list its samples. Every handler builds its own connection, command and adapter on the local
' SQL Server CE database named by Login.PDAConeccion. The selected code is read from DataGrid1
' column 0 and passed as the @ficha parameter. Data reaches the other forms by writing straight
' into their controls, after which the target form is shown and this one hidden.
Imports System.Data.SqlServerCe
Public Class VigilanciaBase
    ''' <summary>
    ''' Every field of VactivaNuevo is reset because the form object keeps the values of its last
    ''' use. The next record code is computed before the form is shown, and only then is this form
    ''' hidden.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            VactivaNuevo.TabControl1.SelectedIndex = 0

            VactivaNuevo.TextBoxPredio.Text = TextBoxPredio.Text

            VactivaNuevo.ComboBoxMotivo.SelectedIndex = -1
            VactivaNuevo.DateTimePicker1.Value = Date.Now
            VactivaNuevo.CheckBoxTecnificado.Checked = False
            VactivaNuevo.CheckBoxAT.Checked = False
            VactivaNuevo.CheckBoxIns.Checked = False
            VactivaNuevo.CheckBoxMaq.Checked = False
            VactivaNuevo.CheckBoxPobl.Checked = False
            VactivaNuevo.ComboBoxCrianza.SelectedIndex = -1
            VactivaNuevo.TextBoxNgranja.Text = ""
            VactivaNuevo.ComboBoxExplotacion.SelectedIndex = -1

            VactivaNuevo.TextBoxVOB.Text = ""
            VactivaNuevo.TextBoxPOR.Text = ""
            VactivaNuevo.TextBoxAVE.Text = ""
            VactivaNuevo.TextBoxOVI.Text = ""
            VactivaNuevo.TextBoxEQU.Text = ""
            VactivaNuevo.TextBoxOTR.Text = ""
            VactivaNuevo.TextBoxCAP.Text = ""
            VactivaNuevo.TextBoxCSA.Text = ""

            VactivaNuevo.TextBoxInfCom.Text = ""

            VactivaNuevo.ComboBoxEnfermedad.SelectedIndex = -1

            VactivaNuevo.limpiarTabla()
            ' For a new record the four sub-options start unchecked and disabled, and nothing in
            ' this handler enables them.
            VactivaNuevo.CheckBoxAT.Enabled = False
            VactivaNuevo.CheckBoxIns.Enabled = False
            VactivaNuevo.CheckBoxMaq.Enabled = False
            VactivaNuevo.CheckBoxPobl.Enabled = False

            Dim da As SqlCeDataAdapter = New SqlCeDataAdapter
            Dim con1 As SqlCeConnection = New SqlCeConnection
            Dim com As SqlCeCommand = New SqlCeCommand
            Dim ds, dsp As DataSet: ds = New DataSet(): dsp = New DataSet

            con1.ConnectionString = Login.PDAConeccion
            com.Connection = con1
            ' Only records with PDA=1 are counted. The numeric conversion makes "10" sort above
            ' "9", where text order would put "9" first.
            com.CommandText = "SELECT CODI_FICHA_SIT FROM  VIGILANCIA_ACTIVA WHERE PDA=1  ORDER BY CONVERT(NUMERIC, CODI_FICHA_SIT) DESC"
            da.SelectCommand = com
            ' Start 0 and maximum 1 keep only the top row, which is the highest code.
            da.Fill(ds, 0, 1, "VIGILANCIA_ACTIVA")


            If ds.Tables("VIGILANCIA_ACTIVA").Rows.Count > 0 Then
                ' The stored code plus one is evaluated as a number, so a top code of "9000000005"
                ' gives "9000000006".
                VactivaNuevo.TextBoxVigilancia.Text = Val(ds.Tables("VIGILANCIA_ACTIVA").Rows(0).Item(0) + 1).ToString
            Else
                ' When no PDA=1 record exists yet, numbering starts at this fixed value.
                VactivaNuevo.TextBoxVigilancia.Text = "9000000001"
            End If


            VactivaNuevo.Show()
            Me.Hide()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Goes back to Predios and hides this form rather than closing it.
    ''' </summary>
    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Predios.Show()
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Loads the selected record into VactivaNuevo for editing. If no row is selected,
    ''' CurrentRowIndex is -1 and the grid read throws, which the catch shows.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try
            Dim i As Integer

            Dim da As SqlCeDataAdapter = New SqlCeDataAdapter
            Dim con1 As SqlCeConnection = New SqlCeConnection
            Dim com As SqlCeCommand = New SqlCeCommand
            Dim ds, dsp As DataSet: ds = New DataSet(): dsp = New DataSet

            VactivaNuevo.TextBoxVigilancia.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)

            con1.ConnectionString = Login.PDAConeccion
            com.Connection = con1
            ' The parameter is attached once and serves both this record query and the later tests
            ' query.
            com.Parameters.AddWithValue("@ficha", CStr(DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)))

            ' The Item indexes below follow this column order (0 = CODI_FICHA_SIT, 12 =
            ' FLAG_TECN_SIT, 22 = FECH_EJEC_FIC, 25 = POBL_OTRO_SIT), so adding or moving a column
            ' shifts them.
            com.CommandText = "SELECT CODI_FICHA_SIT, ANNO_FECH_SIT, CODI_SEDE_SED, POBL_BOVI_SIT, POBL_OVIN_SIT, POBL_CAPR_SIT, POBL_PORC_SIT, POBL_EQUI_SIT, POBL_CAME_SIT, POBL_AVES_SIT, CODI_PROD_PRO, CODI_PRED_PRE, FLAG_TECN_SIT, ASES_TECN_SIT, MAQU_TECN_SIT, INST_TECN_SIT, POBL_TECN_SIT, NUME_GRAN_PRE, TIPO_EXPL_ANI, FECH_REGI_REG, TIPO_VIGI_ACT, TIPO_CRIA_CRI, FECH_EJEC_FIC, FECH_CREA, OBSE_VIGI_ACT, POBL_OTRO_SIT FROM VIGILANCIA_ACTIVA WHERE CODI_FICHA_SIT=@ficha"

            da.SelectCommand = com
            da.Fill(ds)

            ' A combo item is picked when its text ends with the stored code. Setting i to Count
            ' ends the loop after the first match. If nothing matches, nothing is selected.
            VactivaNuevo.ComboBoxMotivo.SelectedIndex = -1
            For i = 0 To VactivaNuevo.ComboBoxMotivo.Items.Count - 1
                If VactivaNuevo.ComboBoxMotivo.Items(i).ToString.EndsWith(ds.Tables(0).Rows(0).Item(20)) Then
                    VactivaNuevo.ComboBoxMotivo.SelectedIndex = i
                    i = VactivaNuevo.ComboBoxMotivo.Items.Count
                End If
            Next

            VactivaNuevo.ComboBoxCrianza.SelectedIndex = -1
            For i = 0 To VactivaNuevo.ComboBoxCrianza.Items.Count - 1
                If VactivaNuevo.ComboBoxCrianza.Items(i).ToString.EndsWith(ds.Tables(0).Rows(0).Item(21)) Then
                    VactivaNuevo.ComboBoxCrianza.SelectedIndex = i
                    i = VactivaNuevo.ComboBoxCrianza.Items.Count
                End If
            Next

            VactivaNuevo.ComboBoxExplotacion.SelectedIndex = -1
            For i = 0 To VactivaNuevo.ComboBoxExplotacion.Items.Count - 1
                If VactivaNuevo.ComboBoxExplotacion.Items(i).ToString.EndsWith(ds.Tables(0).Rows(0).Item(18)) Then
                    VactivaNuevo.ComboBoxExplotacion.SelectedIndex = i
                    i = VactivaNuevo.ComboBoxExplotacion.Items.Count
                End If
            Next
            VactivaNuevo.TabControl1.SelectedIndex = 0

            VactivaNuevo.TextBoxPredio.Text = TextBoxPredio.Text
            VactivaNuevo.TextBoxVigilancia.Text = ds.Tables(0).Rows(0).Item(0)
            ' If the record row is missing or this date is null, an exception is thrown here. The
            ' catch then shows it, leaving this form open and VactivaNuevo unshown.
            VactivaNuevo.DateTimePicker1.Value = ds.Tables(0).Rows(0).Item(22)
            ' The main flag counts as set when it holds "S", the four sub-flags when they hold
            ' "1". Any other value, including null, which turns into an empty string, leaves the
            ' box unchecked.
            VactivaNuevo.CheckBoxTecnificado.Checked = ds.Tables(0).Rows(0).Item(12).ToString.Equals("S")
            VactivaNuevo.CheckBoxAT.Checked = ds.Tables(0).Rows(0).Item(13).ToString.Equals("1")
            VactivaNuevo.CheckBoxIns.Checked = ds.Tables(0).Rows(0).Item(15).ToString.Equals("1")
            VactivaNuevo.CheckBoxMaq.Checked = ds.Tables(0).Rows(0).Item(14).ToString.Equals("1")
            VactivaNuevo.CheckBoxPobl.Checked = ds.Tables(0).Rows(0).Item(16).ToString.Equals("1")
            VactivaNuevo.TextBoxNgranja.Text = ds.Tables(0).Rows(0).Item(17).ToString

            ' Population boxes map by column: VOB from POBL_BOVI_SIT, OVI from POBL_OVIN_SIT, CAP
            ' from POBL_CAPR_SIT, POR from POBL_PORC_SIT, EQU from POBL_EQUI_SIT, CSA from
            ' POBL_CAME_SIT and AVE from POBL_AVES_SIT.
            VactivaNuevo.TextBoxVOB.Text = ds.Tables(0).Rows(0).Item(3).ToString
            VactivaNuevo.TextBoxPOR.Text = ds.Tables(0).Rows(0).Item(6).ToString
            VactivaNuevo.TextBoxAVE.Text = ds.Tables(0).Rows(0).Item(9).ToString
            VactivaNuevo.TextBoxOVI.Text = ds.Tables(0).Rows(0).Item(4).ToString
            VactivaNuevo.TextBoxEQU.Text = ds.Tables(0).Rows(0).Item(7).ToString
            VactivaNuevo.TextBoxOTR.Text = ""
            VactivaNuevo.TextBoxCAP.Text = ds.Tables(0).Rows(0).Item(5).ToString
            VactivaNuevo.TextBoxCSA.Text = ds.Tables(0).Rows(0).Item(8).ToString


            VactivaNuevo.TextBoxInfCom.Text = ds.Tables(0).Rows(0).Item(24).ToString
            VactivaNuevo.ComboBoxEnfermedad.SelectedIndex = -1
            VactivaNuevo.TextBoxOTR.Text = ds.Tables(0).Rows(0).Item(25).ToString

            com.CommandText = "SELECT * FROM VIGILANCIA_ACTIVA_PRUEBAS WHERE CODI_FICHA_SIT=@ficha"
            ' Removing the record table lets the next Fill build a fresh Table(0) holding only the
            ' test rows and their columns, instead of merging them into the record table.
            ds.Tables().Clear()
            da.Fill(ds)


            VactivaNuevo.Show()
            ' cargarMuestras receives the DataSet whose single table now holds the test rows for
            ' this code.
            VactivaNuevo.cargarMuestras(ds)

            VactivaNuevo.Show()
            Me.Hide()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Deletes the selected record once the user confirms. The connection is declared outside the
    ''' Try so that the catch can close it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim con1 As SqlCeConnection = New SqlCeConnection
        Try
            Dim da As SqlCeDataAdapter = New SqlCeDataAdapter
            Dim com As SqlCeCommand = New SqlCeCommand
            Dim ds As DataSet = New DataSet


            con1.ConnectionString = Login.PDAConeccion
            com.Connection = con1

            If MessageBox.Show("Se eliminará permanentemente el registro seleccionado...  " + vbCrLf + "¿DESEA CONTINUAR?", "?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                ' PDA=1 limits deletion to records created on this device. A code stored with any
                ' other PDA value affects zero rows and gets the message below.
                com.CommandText = "DELETE FROM VIGILANCIA_ACTIVA WHERE CODI_FICHA_SIT=@ficha AND PDA=1"
                com.Parameters.AddWithValue("@ficha", CStr(DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)))
                ' The adapter opens the connection by itself, but ExecuteNonQuery needs it opened
                ' here.
                con1.Open()
                If com.ExecuteNonQuery() = 0 Then
                    MessageBox.Show("No se puede eliminar el Registro porque esta registrado en el servidor de ELLADEX...")
                End If

                con1.Close()
            End If

        Catch ex As Exception
            ' This is also reached when the connection never opened, and closing an unopened
            ' SqlCeConnection does not throw.
            con1.Close()
            MessageBox.Show(ex.ToString)
        End Try

        ' Runs after a confirmed delete, a cancel or an error alike.
        Predios.irVigilancia()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            irMuestras()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the samples of the selected record in VamuestrasBase, together with the producer,
    ''' property and record code. Button4 is the caller in this form.
    ''' </summary>
    Public Sub irMuestras()
        Try
            Dim da As SqlCeDataAdapter = New SqlCeDataAdapter
            Dim con1 As SqlCeConnection = New SqlCeConnection
            Dim com As SqlCeCommand = New SqlCeCommand
            Dim ds, dsp As DataSet: ds = New DataSet(): dsp = New DataSet

            con1.ConnectionString = Login.PDAConeccion
            com.Connection = con1
            com.CommandText = "SELECT CODI_MUES_ANT AS Muestra, IDEN_ANIM_MUE AS Animal FROM VIGILANCIA_ACTIVA_MUESTRAS WHERE CODI_FICHA_SIT=@ficha"
            com.Parameters.AddWithValue("@ficha", CStr(DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)))
            da.SelectCommand = com
            ' At most the first 100 sample rows are loaded. The table name given here is what the
            ' style mapping below must match.
            da.Fill(ds, 0, 100, "VIGILANCIA_ACTIVA_MUESTRAS")

            VamuestrasBase.DataGrid1.DataSource = ds.Tables(0)
            VamuestrasBase.Show()

            ' The style's MappingName must equal the table name given to Fill, and the column
            ' style keys "Muestra" and "Animal" are the SQL aliases. Renaming either side makes
            ' the width lines throw, and the catch shows the error.
            Dim oMiTableStyle As New DataGridTableStyle
            oMiTableStyle.MappingName = "VIGILANCIA_ACTIVA_MUESTRAS"
            VamuestrasBase.DataGrid1.TableStyles.Clear()
            VamuestrasBase.DataGrid1.TableStyles.Add(oMiTableStyle)


            VamuestrasBase.DataGrid1.TableStyles("VIGILANCIA_ACTIVA_MUESTRAS").GridColumnStyles("Muestra").Width = 58
            VamuestrasBase.DataGrid1.TableStyles("VIGILANCIA_ACTIVA_MUESTRAS").GridColumnStyles("Animal").Width = 200


            ' Producer code and name are joined with a hyphen, so "P01" and "Norte" give
            ' "P01-Norte".
            VamuestrasBase.TextBoxProductor.Text = TextBoxCodPro.Text + "-" + TextBoxNomPro.Text
            VamuestrasBase.TextBoxPredio.Text = TextBoxPredio.Text
            VamuestrasBase.TextBoxVigilancia.Text = DataGrid1.Item(DataGrid1.CurrentRowIndex, 0)
            Me.Hide()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub
    Private Sub VigilanciaBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

    End Sub


End Class
