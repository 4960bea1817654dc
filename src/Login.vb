Imports System.Data
Imports System.Data.SqlServerCe

Public Class Login
    Dim adapter As New SqlCeDataAdapter
    Dim connection As New SqlCeConnection
    Dim command As New SqlCeCommand
    Dim dtset As New DataSet
    Dim i As Integer

    ''' <summary>
    ''' Builds the connection string from the executable's folder, so the database file
    ''' elladex_pda.sdf is expected beside the assembly; "file:" is removed because CodeBase gives a
    ''' URI-style path rather than a plain file path.
    ''' </summary>
    Public PDAConeccion As String = "Data Source =""" & DLLPath(True).Replace("file:", "") & "elladex_pda.sdf"";" & " Password =""YOUR_DB_PASSWORD""; Max Database Size=256;"
    Public PDAruta As String = DLLPath(True).Replace("file:", "")

    ''' <summary>
    ''' Returns the folder of the executing assembly taken from its CodeBase; with backSlash set, a
    ''' trailing "\" is added so a file name can be appended directly.
    ''' </summary>
    Public Function DLLPath(Optional backSlash As Boolean = False) As String
        Dim pp As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase.ToString)
        If backSlash Then pp = pp & "\"
        Return pp
    End Function

    ''' <summary>
    ''' Adds one line to ErrorMsg for each empty field, so every missing input is reported together
    ''' in a single MessageBox, and moves on only when nothing is missing.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Dim ErrorMsg As String = ""


        If ComboBoxSede.Text = "" Then
            ErrorMsg = ErrorMsg & "* Seleccione una Sede." & vbCrLf
        End If
        If ComboBoxModulo.Text = "" Then
            ErrorMsg = ErrorMsg & "* Seleccione un Módulo." & vbCrLf
        End If
        If ComboBoxUsuario.Text = "" Then
            ErrorMsg = ErrorMsg & "* Seleccione un Usuario." & vbCrLf
        End If
        If TextBoxContraseña.Text = "" Then
            ErrorMsg = ErrorMsg & "* Escriba una Contraseña." & vbCrLf
        End If


        If ErrorMsg = "" Then
            ' "Transacciones" opens that form with some controls disabled and its picture shown;
            ' any other module text is trimmed and copied to Predios.ButtonModulo before
            ' Productores opens. In both cases Login is hidden, not closed, so the instance stays
            ' alive.
            If ComboBoxModulo.Text = "Transacciones" Then
                Transacciones.Show()
                Transacciones.Button2.Enabled = False
                Transacciones.Button4.Enabled = False
                Transacciones.TextBox1.Enabled = False
                Transacciones.PictureBox1.Visible = True
                Me.Hide()
            Else
                Predios.ButtonModulo.Text = ComboBoxModulo.Text.Trim()
                Productores.Show()
                Me.Hide()
            End If
        Else
            MessageBox.Show(ErrorMsg)
        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' If reading the device ID throws, the label keeps only the "PDA: " prefix instead of stopping
    ''' the load.
    ''' </summary>
    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            LabelIDPDA.Text = "PDA: " & Device_ID.ID.ObtenerIDDispositivo().Replace("-", "")
        Catch ex As Exception
            LabelIDPDA.Text = "PDA: "
        End Try

        'Carga de sedes del INEI en el combobox
        connection.ConnectionString = PDAConeccion
        ' These class-level objects are shared with PictureBox1_Click; Fill opens and closes the
        ' connection by itself when it is closed.
        command.Connection = connection
        adapter.SelectCommand = command

        command.CommandText = "SELECT * FROM SEDES_INEI"
        dtset.Tables.Clear()
        adapter.Fill(dtset)
        ComboBoxSede.Items.Clear()

        For i = 0 To dtset.Tables(0).Rows.Count - 1
            ' Each item joins the first two columns with "-", so a row with "01" and "Lima" shows
            ' as "01-Lima".
            ComboBoxSede.Items.Add(dtset.Tables(0).Rows(i)(0) + "-" + dtset.Tables(0).Rows(i)(1))
        Next

        ' Adds "000" when SEDES_INEI has no rows, so that SelectedIndex = 0 below still has an
        ' item to select.
        If dtset.Tables(0).Rows.Count = 0 Then
            ComboBoxSede.Items.Add("000")
        End If

        ComboBoxSede.SelectedIndex = 0
        ComboBoxModulo.SelectedIndex = 0
        ComboBoxUsuario.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Shows the precision and scale of the two coordinate columns, changes both to NUMERIC(14,6),
    ''' and then shows them again. It expects two result rows and reuses the connection that
    ''' Login_Load set up.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        Cursor.Current = Cursors.WaitCursor

        Dim adapter2 As New SqlCeDataAdapter
        Dim command2 As New SqlCeCommand
        Dim dtset2 As New DataSet

        command2.Connection = connection
        command2.CommandText = "SELECT NUMERIC_PRECISION, NUMERIC_SCALE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME='PREDIOS_PADRON' AND (COLUMN_NAME='LATI_PRE_PRE' OR COLUMN_NAME='LONG_PRED_PRE')"
        adapter2.SelectCommand = command2
        dtset2.Tables.Clear()
        adapter2.Fill(dtset2)
        MessageBox.Show(dtset2.Tables(0).Rows(0)(0).ToString + ", " + dtset2.Tables(0).Rows(0)(1).ToString + " _ " + dtset2.Tables(0).Rows(1)(0).ToString + ", " + dtset2.Tables(0).Rows(1)(1).ToString)

        ' ExecuteNonQuery needs an open connection, unlike Fill. Closing it afterwards lets the
        ' second Fill open and close it on its own again.
        connection.Open()

        command2.CommandText = "ALTER TABLE PREDIOS_PADRON ALTER COLUMN LATI_PRE_PRE NUMERIC (14,6)"
        command2.ExecuteNonQuery()
        MessageBox.Show("111")
        command2.CommandText = "ALTER TABLE PREDIOS_PADRON ALTER COLUMN LONG_PRED_PRE NUMERIC (14,6)"
        command2.ExecuteNonQuery()

        connection.Close()

        command2.CommandText = "SELECT NUMERIC_PRECISION, NUMERIC_SCALE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME='PREDIOS_PADRON' AND (COLUMN_NAME='LATI_PRE_PRE' OR COLUMN_NAME='LONG_PRED_PRE')"
        ' Clears the earlier result so that Rows(0) and Rows(1) hold only the values read after
        ' the ALTER statements.
        dtset2.Tables.Clear()
        adapter2.Fill(dtset2)
        MessageBox.Show(dtset2.Tables(0).Rows(0)(0).ToString + ", " + dtset2.Tables(0).Rows(0)(1).ToString + " _ " + dtset2.Tables(0).Rows(1)(0).ToString + ", " + dtset2.Tables(0).Rows(1)(1).ToString)

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ComboBoxUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxUsuario.SelectedIndexChanged

    End Sub
End Class
