Imports System.IO.StreamWriter
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.BitConverter


Imports System.Data.SqlServerCe


''' <summary>
''' A form that moves livestock registry data between the local SQL Server CE database and pages
''' under the ServidorPDA address. Rows created on the device (PDA=1) go up to the server. A paged
''' download is stored locally with PDA=2. The form also uploads animal photos, writes a CSV backup
''' and purges PDA=1 rows. Every handler reports by appending text to respuesta. Timer1 copies
''' respuesta into TextBox1 and guardarLog writes it to a file, so respuesta is the only channel
''' through which results reach the user.
''' </summary>
Public Class Transacciones
    ''' <summary>
    ''' Shared data objects used by Button2_Click, Button4_Click, Button5_Click, ButtonEnviar2_Click
    ''' and ButtonGuardarDatos_Click. Each user sets the connection string and CommandText again and
    ''' clears dtset.Tables before Fill, so Tables(0) holds only the rows of the query just run. The
    ''' insert routines and Transacciones_Load declare locals with the same names, and those locals
    ''' hide these fields inside their bodies.
    ''' </summary>
    Dim adapter As New SqlCeDataAdapter
    Dim connection As New SqlCeConnection
    Dim command As New SqlCeCommand
    Dim dtset As New DataSet

    ''' <summary>
    ''' Class-level loop counters shared by the For loops of several handlers. They carry no meaning
    ''' between calls, so any handler may overwrite them.
    ''' </summary>
    Dim i, ii As Integer
    ''' <summary>
    ''' cadena1 (photo path) and codAni (animal code) pass values from Button5_Click into
    ''' cargarimagen, which takes no parameters. Both must be assigned immediately before each
    ''' cargarimagen call, or the previous animal's values are sent.
    ''' </summary>
    Dim cadena1 As String = ""
    ''' <summary>
    ''' Base address read from AppSettings("ServidorPDA"). Page names such as sacargar.jsp are
    ''' appended with no separator, so the setting must already end with one for the resulting
    ''' address to be valid.
    ''' </summary>
    Dim url As String = ""
    ''' <summary>
    ''' Accumulated status text. Handlers append server replies, row errors and progress lines here.
    ''' Timer1_Tick displays it and guardarLog saves it, so clearing it at the start of a handler
    ''' discards the previous run's report from both the screen and the next log.
    ''' </summary>
    Dim respuesta As String = ""
    Dim codAni As String = ""

    Dim View1 As DataView

    ''' <summary>
    ''' Uploads all pending local work in one request. It runs twelve queries, each of which turns
    ''' every row into one bracketed string such as "[a][b][c]". The rows are grouped under headers
    ''' like "&lt;tab_productores]". The brackets are then rewritten into the server's separator
    ''' format, and the result is posted to sacargar.jsp together with the sede code, an id and the
    ''' last update date from control1. The server's reply becomes respuesta and is logged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        url = System.Configuration.ConfigurationManager.AppSettings("ServidorPDA")

        ' The shared connection and command are re-pointed here on every click, because other
        ' handlers and the insert routines also reassign the connection string.
        connection.ConnectionString = Login.PDAConeccion
        command.Connection = connection
        adapter.SelectCommand = command

        Dim hoy As DateTime = DateTime.Now
        Dim fact As String = hoy.ToString("dd/MM/yy")


        Dim sede As String = ""
        respuesta = ""
        Dim valor As Boolean = True
        Dim ini As String = ""
        Dim mensaje As String = ""
        Dim resp As String = ""
        Dim idFaena As String = ""


        Try
            ' The sede code is the first three characters of the text selected in
            ' Login.ComboBoxSede. If that text is shorter than three characters, Substring throws.
            ' The handler then shows the exception and continues with "000" for both values.
            idFaena = Login.ComboBoxSede.Text.Substring(0, 3)
            sede = Login.ComboBoxSede.Text.Substring(0, 3)
        Catch ex As Exception
            idFaena = "000"
            sede = "000"
            MessageBox.Show(ex.ToString)
        End Try

        Cursor.Current = Cursors.WaitCursor

        Dim UltiFecha As String = ""
        Dim UltiFaena1 As String = ""

        Try
            ' control1 is treated as a single-row table. Its first row supplies ID_FAENA and
            ' FHECHA_UP, the date formatted with style 103 as dd/mm/yyyy. If the table has no
            ' rows, Rows(0) throws, UltiFecha stays empty and the fe field is posted blank.
            command.CommandText = "select ID_FAENA, CONVERT(NVARCHAR, FHECHA_UP, 103) from control1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            UltiFaena1 = dtset.Tables(0).Rows(0).Item(0).ToString.Trim

            UltiFecha = dtset.Tables(0).Rows(0).Item(1).ToString.Trim
        Catch ex As Exception
            UltiFaena1 = "xxxxxxxxxxxxxerrorxxxxxxxxxxxxxx"
        End Try

        ' Whatever was read above, the id field of the POST carries this literal. Of the control1
        ' values, only UltiFecha reaches the server.
        UltiFaena1 = "soporte_14_02_2013xxxxxxxxxxxxxx"

        Try


            ' Predio records are assembled inside SQL. Fixed texts such as [RURAL] and [18], and
            ' runs of empty [] fields, occupy positions of their own, so adding or removing a
            ' column shifts every later field the server reads. A NULL in any concatenated column
            ' makes the whole expression NULL, and its ToString yields an empty line for that row.
            command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODI_PRED_PRE + '][' + NOMB_PRED_PRE + '][RURAL][' + CONVERT(NVARCHAR, AREA_PRED_PRE) + '][' + COND_PRED_PRE + '][' + CONVERT(NVARCHAR, LATI_PRE_PRE) + '][' + CONVERT(NVARCHAR, LONG_PRED_PRE) + '][][][' + CONVERT(NVARCHAR, ALTI_PRED_PRE) + '][18][' + CODI_DEPA_PRE + '][' + CODI_PROV_PRE + '][' + CODI_DIST_PRE + '][' + '][' + '][' + '][' + CODI_SEDE_SED + '][' + '][' + '][' + NOMB_PROP_PRE + '][' + APEL_PROP_PRE + '][' + NUME_DOCU_IDE + '][' + DIRE_PROP_PRE + '][' + CODI_DEPA_PRO + '][' + CODI_PROV_PRO + '][' + CODI_DIST_PRO + ']['+SINO_NOMB_PRE+']['+DIRECCION+'][' + CONVERT(NVARCHAR, PDA) + ']' FROM PREDIOS_PADRON WHERE PDA=1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim PREDIOS As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                PREDIOS = PREDIOS + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf

            Next
            ' '<' starts the section headers (for example "<tab_predios]") that are added to the
            ' payload later, so it is removed from the data. "<S" is deleted outright and any
            ' other '<' becomes a space. Only the predios and animals text get this treatment.
            PREDIOS = PREDIOS.Replace("<S", "")
            PREDIOS = PREDIOS.Replace("<", " ")

            ' Producer records have 22 bracketed fields in a fixed order. The surname, given-name
            ' and document columns appear twice, as fields 4 to 7 and again as 10 to 13. The PDA
            ' flag is the last field.
            command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CONVERT(NVARCHAR, FECH_MODI, 103)  + '][' +  TIPO_PERS_PRO + '][' + APEL_PATE_PRO + '][' + APEL_MATE_PRO + '][' + NOMB_PROD_PRO + '][' + NUME_DOCU_PRO + '][' + RAZO_SOCI_PRO + '][' + RUC_PROD_PRO + '][' + APEL_PATE_PRO + '][' + APEL_MATE_PRO + '][' + NOMB_PROD_PRO + '][' + NUME_DOCU_PRO + '][' + DIRE_PROD_PRO + '][' + TELF_PROD_PRO + '][' + EMAIL_PROD_PRO + '][' + EMAIL_PROD_ASE + '][' + CODI_SEDE_SED + '][' + CODI_DEPA_PRO + '][' + CODI_PROV_PRO + '][' + CODI_DIST_PRO + '][' + CONVERT(NVARCHAR, PDA) + ']' FROM PRODUCTORES_PADRON WHERE PDA=1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim productor As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                productor = productor + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            ' Animal records have 21 fields. FOTO_ANIMAL is the fourteenth, which is the same
            ' position Button5_Click reads back as the photo path.
            command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODIGO_PREDIO + '][' + CODI_ANIM_ANI + '][' + CODIGO_TECNICO + '][' + TIPO_IDEN_ANI + '][' + CARA_ANIM_ANI + '][' + COD_PADRE_ANI + '][' + COD_MADRE_ANI + '][' + CONVERT(NVARCHAR, FECH_NACI_ANI, 103) + '][' + CONVERT(NVARCHAR, FECH_MUER_ANI, 103) + '][' + ESPE_ANIM_ANI + '][' + RAZA_ANIM_RAZ + '][' + CATE_ANIM_CAT + '][' + FOTO_ANIMAL + '][' + MOTIVO_INGRESO + '][' + EDAD_ANO + '][' + EDAD_MES + '][' + EDAD_SEMANA + '][' + EDAD_DIA + '][' + CODI_PLCA_AVE + '][' + CONVERT(NVARCHAR, PDA) + ']' FROM ANIMALES_PADRON WHERE PDA=1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim animales As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                animales = animales + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            ' The last two fields have a space before their closing bracket, so an empty
            ' METR_ZOON_NOE or ORIG_AGEN_NOT still reaches the server as a single space rather
            ' than as nothing.
            command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODI_PRED_PRE + '][' + CODI_NOTI_NOE + '][' + EMPL_RESP_REG + '][' + CONVERT(NVARCHAR, FECH_NOTI_NOE, 103) + '][' + CONVERT(NVARCHAR, FECH_INIC_NOE, 103) + '][' + CONVERT(NVARCHAR, FECH_PRIM_VIS, 103) + '][' + CODI_CSTI_TRA + '][' + TIPO_CRIA_NOE + '][' + MOTI_DEN_DEN + '][' + CODI_ENFE_TEA + '][' + FLAG_ZOON_NOE + '][' + CONVERT(NVARCHAR, PERS_ZOON_NOE) + '][' + CONVERT(NVARCHAR, AREA_AFEC_NOT) + '][' + CONVERT(NVARCHAR, ANIM_AFEC_NOT) + '][' + METR_ZOON_NOE + ' ][' + ORIG_AGEN_NOT + ' ]' FROM NOTIFICACIONES_REGISTROS  WHERE PDA=1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim ocur As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                ocur = ocur + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            ' This query, like the action, sample and sign queries after it, compares PDA with the
            ' string '1'. The padron and vigilancia queries compare with the number 1.
            command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODI_PRED_PRE + '][' + CODI_NOTI_NOE + '][' + ESPE_ANIM_ANI + '][' + CONVERT(NVARCHAR, ANIM_SANO_NOE) + '][' + CONVERT(NVARCHAR, ANIM_ENFE_NOE) + '][' + CONVERT(NVARCHAR, ANIM_MUER_NOE) + ']' FROM NOTIFICACIONES_ANIMALES WHERE PDA='1'"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim esp As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                esp = esp + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODI_PRED_PRE + '][' + CODI_NOTI_NOE + '][' + CONVERT(NVARCHAR, SECU_ACCI_NOE) + '][' + ESPE_ANIM_ANI + '][' + CONVERT(NVARCHAR, FECH_ACCI_NOE, 103) + '][' + CODI_MEDI_EPI + '][' + CONVERT(NVARCHAR, NUME_CANT_NOE) + '][' + NOMB_PROD_NOE + ' ][' + LOTE_VACU_NOE + ' ][' + OBSE_ACCI_NOE + ' ]' FROM NOTIFICACIONES_ACCIONES WHERE PDA='1'"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim acc As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                acc = acc + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            ' The comma join with NOTIFICACIONES_REGISTROS takes the producer and predio codes
            ' from the register row. A sample whose CODI_NOTI_NOE has no register row locally
            ' produces no output.
            command.CommandText = "SELECT '[' + R.CODI_PROD_PRO + '][' + R.CODI_PRED_PRE + '][' + M.CODI_NOTI_NOE + '][' + M.CODI_MUES_NOT + '][' + M.IDEN_ANIM_NOT + '][' + CONVERT(NVARCHAR, M.CANT_MUES_NOT) + '][' + CONVERT(NVARCHAR, M.EDAD_MUES_NOT) + '][' + CONVERT(NVARCHAR, M.FECH_COLE_NOT, 103) + '][' + M.SEXO_MUES_NOT + '][' + M.CODI_ENFE_TEA + '][' + M.ESPE_ANIM_ANI + '][' + M.CODI_PRUE_TPD + '][' + M.CODI_TIPO_MUE + ']' FROM NOTIFICACIONES_REGISTROS AS R, NOTIFICACIONES_TOMA_MUESTRAS AS M WHERE M.PDA='1' AND R.CODI_NOTI_NOE=M.CODI_NOTI_NOE"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim muestras As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                muestras = muestras + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            Dim OSS As String = ""
            ' Unlike the other sections, this one has no PDA condition. Every calendar row whose
            ' notification exists in NOTIFICACIONES_REGISTROS is sent, and SITU_CASO_VAC appears
            ' twice in each record.
            command.CommandText = "SELECT '[' + R.CODI_PROD_PRO + '][' + R.CODI_PRED_PRE + '][' + R.CODI_NOTI_NOE + '][' + CONVERT(NVARCHAR, V.SECU_CALE_NOE) + '][' + CONVERT(NVARCHAR, V.CANT_ANIM_VAC) + '][' + V.SITU_CASO_VAC + '][' + V.NOMB_VACU_VAC + '][' + V.LOTE_VACU_NOE + '][' + V.CERT_VACU_NOE + '][' + V.ESPE_ANIM_ANI + '][' + V.CODI_ENFE_TEA + ']' + '[' + V.SITU_CASO_VAC+ ']' + '[' + CONVERT(NVARCHAR, FECH_VACU_NOE, 103) + ']' FROM NOTIFICACIONES_REGISTROS AS R, NOTIFICACIONES_CALENDARIO_SANI AS V WHERE R.CODI_NOTI_NOE=V.CODI_NOTI_NOE"
            dtset.Tables.Clear()
            adapter.Fill(dtset)

            For i = 0 To dtset.Tables(0).Rows.Count - 1
                OSS = OSS + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            Dim signos As String = ""
            ' Sign records are joined to the register the same way as samples, adding producer and
            ' predio codes in front of the four visible-sign and four lesion fields.
            command.CommandText = "SELECT '[' + R.CODI_PROD_PRO + '][' + R.CODI_PRED_PRE + '][' + S.CODI_NOTI_NOE + '][' + S.ESPE_ANIM_ANI + '][' + CONVERT(NVARCHAR, S.SECU_SIGN_NOE) + '][' + S.SIGN_VIS1_NOE + '][' + S.SIGN_VIS2_NOE + '][' + S.SIGN_VIS3_NOE + '][' + S.SIGN_VIS4_NOE + '][' + S.LESI_ANI1_NOE + '][' + S.LESI_ANI2_NOE + '][' + S.LESI_ANI3_NOE + '][' + S.LESI_ANI4_NOE + '][' + S.IDEN_ANIM_SIG + ']' FROM NOTIFICACIONES_SIGNOS AS S,NOTIFICACIONES_REGISTROS AS R WHERE S.PDA='1' AND R.CODI_NOTI_NOE=S.CODI_NOTI_NOE"
            dtset.Tables.Clear()
            adapter.Fill(dtset)

            For i = 0 To dtset.Tables(0).Rows.Count - 1
                signos = signos + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            ' Field-visit records include a run of empty fields, an empty field after the
            ' execution date and a fixed '01', so each population count lands at a fixed position.
            ' POBL_OTRO_SIT is the last field.
            command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODI_PRED_PRE + '][' + CODI_FICHA_SIT + '][' + FLAG_TECN_SIT + '][' + ASES_TECN_SIT + '][' + INST_TECN_SIT + '][' + POBL_TECN_SIT + '][' + MAQU_TECN_SIT + '][' + CONVERT(NVARCHAR, NUME_GRAN_PRE) + '][' + TIPO_CRIA_CRI + '][' + TIPO_VIGI_ACT + '][' + TIPO_EXPL_ANI + '][][][][][][][][][][' + CONVERT(NVARCHAR, FECH_EJEC_FIC, 103) + '][][' + '01][' + CONVERT(NVARCHAR, POBL_BOVI_SIT) + '][' + CONVERT(NVARCHAR, POBL_OVIN_SIT) + '][' + CONVERT(NVARCHAR, POBL_CAPR_SIT) + '][' + CONVERT(NVARCHAR, POBL_PORC_SIT) + '][' + CONVERT(NVARCHAR, POBL_EQUI_SIT) + '][' + CONVERT(NVARCHAR, POBL_CAME_SIT) + '][' + CONVERT(NVARCHAR, POBL_AVES_SIT) + '][' + OBSE_VIGI_ACT + '][' + CONVERT(NVARCHAR, POBL_OTRO_SIT)+ ']'  FROM VIGILANCIA_ACTIVA WHERE PDA=1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim vi_act As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                vi_act = vi_act + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            ' Sample rows of the field visit. The query uses compact concatenation without spaces
            ' but produces the same bracket format as the other sections.
            command.CommandText = "SELECT '['+CODI_PROD_PRO+']['+CODI_PRED_PRE+']['+CODI_FICHA_SIT+']['+ESPE_ANIM_ANI+']['+TIPO_IDEN_ANIM+']['+IDEN_ANIM_MUE+']['+TIPO_MUES_MUE+']['+CONVERT(NVARCHAR, EDAD_MUES_MUE)+']['+UNID_TIEM_TIE+']['+SEXO_MUES_MUE+']['+CONVERT(NVARCHAR, CANT_MUES_MUE)+']['+CATE_ANIM_CAT+']['+CONVERT(NVARCHAR, FECH_COLE_MUE, 103)+']['+CODI_SEDE_SED+']['+CONVERT(NVARCHAR, SECU_SECU_MUE)+']['+CONVERT(NVARCHAR, ANNO_FECH_SIT)+']['+CODI_MUES_ANT+']['+RAZA_MUES_MUE+']['+CODIGO_DEPARTAMENTO+']' FROM VIGILANCIA_ACTIVA_MUESTRAS WHERE PDA=1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim vi_ea As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                vi_ea = vi_ea + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next
            ' Test rows of the field visit. There are six fields ending with the creation date in
            ' dd/mm/yyyy.
            command.CommandText = "SELECT '['+CODI_PROD_PRO+']['+CODI_PRED_PRE+']['+CODI_FICHA_SIT+']['+ CODI_ENFE_TEA+']['+ CODI_PRUE_TPD+']['+CONVERT(NVARCHAR, FECH_CREA, 103)+']' FROM VIGILANCIA_ACTIVA_PRUEBAS WHERE PDA=1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim vi_ic As String = ""
            For i = 0 To dtset.Tables(0).Rows.Count - 1
                vi_ic = vi_ic + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
            Next

            ' The animals text gets the same '<' cleanup as the predios text before it is placed
            ' under its header.
            animales = animales.Replace("<S", "")
            animales = animales.Replace("<", " ")

            ' The payload lists the twelve sections in a fixed order, each as a "<name]" header, a
            ' CRLF, then its rows. An empty section still sends its header.
            ini = "<tab_productores]" & vbCrLf & productor & "<tab_predios]" & vbCrLf & PREDIOS & "<tab_trazabilidad]" & vbCrLf & animales & "<tab_ocurrencias]" & vbCrLf & ocur & "<tab_especieanimal]" & vbCrLf & esp & "<tab_medidasanitaria]" & vbCrLf & acc & "<tab_muestras]" & vbCrLf & muestras & "<tab_vacunas]" & vbCrLf & OSS & "<tab_rastreoepid]" & vbCrLf & signos & "<tab_vigactiva]" & vbCrLf & vi_act & "<tab_vigactiva_ea]" & vbCrLf & vi_ea & "<tab_vigactiva_ic]" & vbCrLf & vi_ic
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            valor = False
        End Try

        If valor = True Then
            ' These two replacements turn brackets into the wire format. Example: "[a][b]" becomes
            ' "[a}b]" after the first replace and "}a}b]" after the second. Fields are therefore
            ' introduced by '}' and each record ends with ']'. Headers such as "<tab_predios]"
            ' contain no '[' and pass through unchanged.
            ini = ini.Replace("][", "}")
            ini = ini.Replace("[", "}")

            ' Removing CRLF joins everything into one line. From here on, records are delimited
            ' only by the '}' and ']' produced above.
            ini = ini.Replace(vbCrLf, "")
            ini = ini.Replace(vbCrLf, "")

            ' The body is posted as form data without URL encoding, so characters that would split
            ' or corrupt it are replaced. '&' would start a new form field and becomes " Y ". '\',
            ' '?' and the apostrophe become spaces, and 'º' is replaced because the writer below
            ' uses ASCII.
            ini = ini.Replace("\", " ")
            ini = ini.Replace("&", " Y ")
            ini = ini.Replace("?", " ")
            ini = ini.Replace("'", " ")
            ini = ini.Replace("º", " ")

            Try
                Dim path As String = url + "sacargar.jsp"
                ' The target address is shown in a modal dialog, which must be dismissed before
                ' the request is built.
                MessageBox.Show(path)
                Dim httpReq As HttpWebRequest
                Dim httpResp As HttpWebResponse
                httpReq = CType(WebRequest.Create(path), HttpWebRequest)
                ' HttpWebRequest.Timeout is in milliseconds. 50,000,000 ms is 50,000 seconds,
                ' about 13.9 hours, so a hung server holds the UI thread for that long.
                httpReq.Timeout = 50000000
                Dim PARAMET As String
                httpReq.Method = "POST"
                httpReq.Accept = "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*"
                httpReq.ContentType = "application/x-www-form-urlencoded"
                httpReq.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"

                ' The four form fields are ini (the payload), sede (three-character code), id and
                ' fe (the dd/mm/yyyy date from control1).
                PARAMET = "ini=" & ini & "&sede=" & sede & "&id=" & UltiFaena1.Trim & "&fe=" & UltiFecha.Trim
                ' ContentLength counts characters. The ASCII writer emits exactly one byte per
                ' character, so the count equals the bytes sent.
                httpReq.ContentLength = PARAMET.Length

                ' The writer must be closed before GetResponse. Closing flushes the body and ends
                ' the request stream, and without it the request is never completed.
                Dim myWriter As New StreamWriter(httpReq.GetRequestStream(), System.Text.Encoding.ASCII)
                myWriter.Write(PARAMET)
                myWriter.Close()

                httpResp = CType(httpReq.GetResponse(), HttpWebResponse)

                Dim reader As New StreamReader(httpResp.GetResponseStream(), System.Text.Encoding.Default)
                resp = reader.ReadToEnd()
                reader.Close()

                httpResp.Close()

                ' The server separates reply lines with '|'. They are turned into CRLF for
                ' TextBox1 and the log.
                respuesta = resp.Replace("|", vbCrLf)
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error 005", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                respuesta = "Error 005" + vbCrLf + ex.ToString
                Cursor.Current = Cursors.Default
            End Try
        End If

        Cursor.Current = Cursors.Default

        ' The log is written on every path, whether the queries failed, the post failed or it
        ' succeeded.
        guardarLog()

    End Sub

    ''' <summary>
    ''' Downloads producers, predios and animals of the selected sede changed since the date stored
    ''' in control1. The first pass asks the server for row counts to size the progress bars. Later
    ''' passes request pages of 1000 rows and hand each section to insertarPro, insertarPre and
    ''' insertarTraza. When a page comes back empty in all three sections, control1 is stamped
    ''' through insertarID and the loop ends.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' TextBox1 is shortened while the download runs. It is set back to 223 on both the early
        ' exit and the normal end.
        TextBox1.Height = 170


        MessageBox.Show("La descarga de datos puede tardar varios minutos si lleva mas de una semana sin ejecutarse...")

        url = System.Configuration.ConfigurationManager.AppSettings("ServidorPDA")

        ' Without a selected sede there is nothing to filter by, so the handler stops, restores
        ' the layout and still writes a log.
        If Login.ComboBoxSede.Text = "" Then
            MessageBox.Show("Seleccione una Sede...")
            TextBox1.Height = 223
            guardarLog()
            Exit Sub
        End If

        'obt maxima fecha
        Dim ultiFecha As String = ""
        Dim ultiFaena As String = ""
        Dim faenaInei As String = ""
        Dim ultimoMes As Integer = 0
        Dim fecha As New Date
        Try
            connection.ConnectionString = Login.PDAConeccion
            command.Connection = connection
            ' The third column returns FHECHA_UP as a date. The second column provides the
            ' dd/mm/yyyy text that is placed into the SQL filters below. If control1 cannot be
            ' read, ultiFecha stays empty and that empty text is what the date filters receive.
            command.CommandText = "select ID_FAENA, CONVERT(NVARCHAR, FHECHA_UP, 103), FHECHA_UP from control1"
            adapter.SelectCommand = command
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            ultiFaena = dtset.Tables(0).Rows(0).Item(0).ToString.Trim
            ultiFecha = dtset.Tables(0).Rows(0).Item(1).ToString.Trim
            fecha = dtset.Tables(0).Rows(0).Item(2)
            ultimoMes = fecha.Month
        Catch ex As Exception
            ultiFaena = ""
            MessageBox.Show("xxxxxxxxxxxxxerrorxxxxxxxxxxxxxx")
            MessageBox.Show(ex.ToString)
        End Try
        ' respuesta is cleared here, so the log for this run only holds download results.
        TextBox1.Text = ""
        respuesta = ""
        Cursor.Current = Cursors.WaitCursor
        Dim siguiente As Boolean = True
        Dim resp As String = ""

        ' inicio and fin bound the page as FILA > inicio AND FILA <= fin. The first page is rows 1
        ' to 1000, the next is 1001 to 2000, and so on.
        Dim inicio As Integer = 0
        Dim fin As Integer = 1000

        Try
            faenaInei = Login.ComboBoxSede.Text.Substring(0, 3) & ultiFecha & ultiFaena
        Catch ex As Exception
            faenaInei = "000"
        End Try

        Dim termProd As Integer = 0
        Dim termPred As Integer = 0
        Dim termTraz As Integer = 0
        Dim cnt As Integer = 0

        ' True only for the first pass, which requests counts instead of rows.
        Dim DESCARGAR As Boolean = True

        ' The loop repeats until termProd becomes 1. That happens after a failed request, a failed
        ' insert block, or a page with all three sections empty.
        While termProd = 0

            Dim mensaje As String = ""

            If DESCARGAR Then

                Try
                    ' These statements use Oracle functions (TO_DATE, TO_CHAR, ROWNUM) and are not
                    ' run locally. They travel as the SQLpro, SQLpre and SQLani form fields. The
                    ' sede code and ultiFecha are spliced into the text directly. Here each is
                    ' wrapped in COUNT(*) to get the total rows.
                    Dim SQLpro As String = "SELECT COUNT(*) FROM (SELECT CODI_PROD_PRO, TO_CHAR(FECH_MODI, 'DD/MM/YYYY') AS F1, TIPO_PERS_PRO, APEL_PATE_PRO, APEL_MATE_PRO, NOMB_PROD_PRO, NUME_DOCU_PRO, RAZO_SOCI_PRO, RUC_PROD_PRO, APEL_PATE_PRO AS APEL_PATE_PRO1, APEL_MATE_PRO AS APEL_MATE_PRO1, NOMB_PROD_PRO AS NOMB_PROD_PRO1, NUME_DOCU_PRO AS NUME_DOCU_PRO1, DIRE_PROD_PRO, TELF_PROD_PRO, EMAIL_PROD_PRO, EMAIL_PROD_PRO AS EMAIL_PROD_PRO1, CODI_DEPA_PRO, CODI_PROV_PRO, CODI_DIST_PRO, ROWNUM AS FILA FROM PRODUCTORES_PADRON WHERE CODI_SEDE_SED='" & Login.ComboBoxSede.Text.Substring(0, 3) & "' AND NUME_DOCU_PRO IS NOT NULL AND FECH_MODI >=TO_DATE ('" & ultiFecha & "', 'dd/MM/yyyy' ) ORDER BY FILA) "
                    Dim SQLpre As String = "SELECT COUNT(*) FROM (SELECT DISTINCT PRODUCTORES_PREDIOS.CODI_PROD_PRO, PREDIOS_PADRON.CODI_PRED_PRE, PREDIOS_PADRON.UNID_CATA_PRE, PREDIOS_PADRON.CODI_SEDE_SED, PREDIOS_PADRON.EMPL_RESP_REG, PREDIOS_PADRON.NOMB_PRED_PRE, PREDIOS_PADRON.AREA_PRED_PRE, PREDIOS_PADRON.REFE_PRED_PRE, PREDIOS_PADRON.CODI_DEPA_PRE, PREDIOS_PADRON.CODI_PROV_PRE, PREDIOS_PADRON.CODI_DIST_PRE, PREDIOS_PADRON.LOCA_PRED_PRE, PREDIOS_PADRON.LATI_PRE_PRE, PREDIOS_PADRON.LONG_PRED_PRE, PREDIOS_PADRON.ALTI_PRED_PRE, PREDIOS_PADRON.APEL_PROP_PRE, PREDIOS_PADRON.NOMB_PROP_PRE, PREDIOS_PADRON.TIPO_DOCU_PRO, PREDIOS_PADRON.NUME_DOCU_IDE, PREDIOS_PADRON.DIRE_PROP_PRE, PREDIOS_PADRON.CODI_DEPA_PRO, PREDIOS_PADRON.CODI_PROV_PRO, PREDIOS_PADRON.CODI_DIST_PRO, PREDIOS_PADRON.REFE_PROP_PRE, PREDIOS_PADRON.RUC_PROP_PRE, PREDIOS_PADRON.TELE_PROP_PRE, PREDIOS_PADRON.SINO_NOMB_PRE, PREDIOS_PADRON.NUME_ZONA_HOR, PREDIOS_PADRON.RUC_PRED_PRE, PREDIOS_PADRON.COND_PRED_PRE, PREDIOS_PADRON.USER_CREA, PREDIOS_PADRON.USER_MODI, ROWNUM AS FILA  FROM PREDIOS_PADRON , PRODUCTORES_PREDIOS  WHERE PRODUCTORES_PREDIOS.CODI_PRED_PRE = PREDIOS_PADRON.CODI_PRED_PRE AND  PREDIOS_PADRON.CODI_SEDE_SED='" & Login.ComboBoxSede.Text.Substring(0, 3) & "' AND PREDIOS_PADRON.FECH_MODI >=TO_DATE ('" & ultiFecha & "', 'dd/MM/yyyy' ) ORDER BY FILA) "
                    Dim SQLani As String = "SELECT COUNT(*) FROM (SELECT CODI_PROD_PRO, CODIGO_PREDIO, CODI_PRED_PRE, CODI_ANIM_ANI, CODIGO_TECNICO, TIPO_IDEN_ANI, CARA_ANIM_ANI, COD_PADRE_ANI, COD_MADRE_ANI, TO_CHAR(FECH_NACI_ANI, 'DD/MM/YYYY'), TO_CHAR(FECH_MUER_ANI, 'DD/MM/YYYY'), ESPE_ANIM_ANI, RAZA_ANIM_RAZ, CATE_ANIM_CAT, CODI_SEDE_SED, EMPL_RESP_PER, TO_CHAR(FECH_MODI, 'DD/MM/YYYY'), NOMB_ANIM_ANI, CODI_DEPA_DPT, CODI_PROV_TPR, CODI_DIST_TDI, MOTIVO_INGRESO, '', EDAD_ANO, EDAD_MES, EDAD_SEMANA, EDAD_DIA, '' AS UNO, '2' AS DOS, ROWNUM AS FILA  FROM ANIMALES_PADRON WHERE CODI_SEDE_SED='" & Login.ComboBoxSede.Text.Substring(0, 3) & "' AND  FECH_MODI >=TO_DATE ('" & ultiFecha & "', 'dd/MM/yyyy') ORDER BY FILA) "

                    Dim path As String = url & "sadescargasSQL.jsp"
                    ' The count request sends s=002, while the page requests below send the
                    ' selected sede code in that field.
                    Dim ini As String = "s=002&i=xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx&f=" & ultiFecha & "&SQLpro=" & SQLpro & "&SQLpre=" & SQLpre & "&SQLani=" & SQLani

                    Dim requ As System.Net.HttpWebRequest
                    Dim respq As System.Net.HttpWebResponse
                    requ = CType(WebRequest.Create(path), HttpWebRequest)
                    ' Same timeout as the upload: 50,000,000 ms, about 13.9 hours.
                    requ.Timeout = 50000000
                    Dim myWriter As StreamWriter
                    requ.Method = "POST"
                    requ.Accept = "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*"
                    requ.ContentType = "application/x-www-form-urlencoded"
                    requ.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
                    requ.ContentLength = ini.Length
                    myWriter = New StreamWriter(requ.GetRequestStream(), System.Text.Encoding.Default)
                    myWriter.Write(ini)
                    myWriter.Close()
                    respq = CType(requ.GetResponse(), HttpWebResponse)
                    Dim reader As StreamReader = New StreamReader(respq.GetResponseStream(), System.Text.Encoding.Default)
                    mensaje = reader.ReadToEnd()
                    reader.Close()
                    respq.Close()

                    ' The reply is split on '|', and elements 2, 4 and 6 hold the producer, predio
                    ' and animal counts. The bracket wrappers are stripped, Val reads the leading
                    ' number and the page count is count \ 1000 + 1. Example: "[2345][2]" becomes
                    ' "2345", and 2345 \ 1000 + 1 = 3. Text that does not start with digits yields
                    ' 0, giving a maximum of 1.
                    Dim dats() As String = mensaje.Split("|")
                    ProgressBarPro.Maximum = Val(dats(2).Replace("][2]", "").Replace("[", "")) \ 1000 + 1
                    ProgressBarPre.Maximum = Val(dats(4).Replace("][2]", "").Replace("[", "")) \ 1000 + 1

                    ProgressBarAni.Maximum = Val(dats(6).Replace("][][2]", "").Replace("[", "")) \ 1000 + 1

                    ' The next pass fetches rows. If the count request fails, the catch ends the
                    ' loop instead, so no rows are downloaded.
                    DESCARGAR = False
                Catch ex As Exception
                    MessageBox.Show("Error 006", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    respuesta = "Error 006" + vbCrLf + ex.ToString
                    termProd = 1
                End Try
            Else
                Try
                    ' The inner query numbers the filtered rows with ROWNUM as FILA. The outer
                    ' query keeps only the current window, so each request returns at most 1000
                    ' rows per table.
                    Dim SQLpro As String = "SELECT * FROM (SELECT CODI_PROD_PRO, TO_CHAR(FECH_MODI, 'DD/MM/YYYY') AS F1, TIPO_PERS_PRO, APEL_PATE_PRO, APEL_MATE_PRO, NOMB_PROD_PRO, NUME_DOCU_PRO, RAZO_SOCI_PRO, RUC_PROD_PRO, APEL_PATE_PRO AS APEL_PATE_PRO1, APEL_MATE_PRO AS APEL_MATE_PRO1, NOMB_PROD_PRO AS NOMB_PROD_PRO1, NUME_DOCU_PRO AS NUME_DOCU_PRO1, DIRE_PROD_PRO, TELF_PROD_PRO, EMAIL_PROD_PRO, EMAIL_PROD_PRO AS EMAIL_PROD_PRO1, CODI_DEPA_PRO, CODI_PROV_PRO, CODI_DIST_PRO, ROWNUM AS FILA FROM PRODUCTORES_PADRON WHERE CODI_SEDE_SED='" & Login.ComboBoxSede.Text.Substring(0, 3) & "' AND NUME_DOCU_PRO IS NOT NULL AND FECH_MODI >=TO_DATE ('" & ultiFecha & "', 'dd/MM/yyyy' ) ORDER BY FILA) WHERE FILA>" & inicio.ToString & " AND FILA<=" & fin.ToString
                    Dim SQLpre As String = "SELECT * FROM (SELECT DISTINCT PRODUCTORES_PREDIOS.CODI_PROD_PRO, PREDIOS_PADRON.CODI_PRED_PRE, PREDIOS_PADRON.UNID_CATA_PRE, PREDIOS_PADRON.CODI_SEDE_SED, PREDIOS_PADRON.EMPL_RESP_REG, PREDIOS_PADRON.NOMB_PRED_PRE, PREDIOS_PADRON.AREA_PRED_PRE, PREDIOS_PADRON.REFE_PRED_PRE, PREDIOS_PADRON.CODI_DEPA_PRE, PREDIOS_PADRON.CODI_PROV_PRE, PREDIOS_PADRON.CODI_DIST_PRE, PREDIOS_PADRON.LOCA_PRED_PRE, PREDIOS_PADRON.LATI_PRE_PRE, PREDIOS_PADRON.LONG_PRED_PRE, PREDIOS_PADRON.ALTI_PRED_PRE, PREDIOS_PADRON.APEL_PROP_PRE, PREDIOS_PADRON.NOMB_PROP_PRE, PREDIOS_PADRON.TIPO_DOCU_PRO, PREDIOS_PADRON.NUME_DOCU_IDE, PREDIOS_PADRON.DIRE_PROP_PRE, PREDIOS_PADRON.CODI_DEPA_PRO, PREDIOS_PADRON.CODI_PROV_PRO, PREDIOS_PADRON.CODI_DIST_PRO, PREDIOS_PADRON.REFE_PROP_PRE, PREDIOS_PADRON.RUC_PROP_PRE, PREDIOS_PADRON.TELE_PROP_PRE, PREDIOS_PADRON.SINO_NOMB_PRE, PREDIOS_PADRON.NUME_ZONA_HOR, PREDIOS_PADRON.RUC_PRED_PRE, PREDIOS_PADRON.COND_PRED_PRE, PREDIOS_PADRON.USER_CREA, PREDIOS_PADRON.USER_MODI, ROWNUM AS FILA  FROM PREDIOS_PADRON , PRODUCTORES_PREDIOS  WHERE PRODUCTORES_PREDIOS.CODI_PRED_PRE = PREDIOS_PADRON.CODI_PRED_PRE AND  PREDIOS_PADRON.CODI_SEDE_SED='" & Login.ComboBoxSede.Text.Substring(0, 3) & "' AND PREDIOS_PADRON.FECH_MODI >=TO_DATE ('" & ultiFecha & "', 'dd/MM/yyyy' ) ORDER BY FILA) WHERE FILA>" & inicio.ToString & " AND FILA<=" & fin.ToString
                    Dim SQLani As String = "SELECT * FROM (SELECT CODI_PROD_PRO, CODIGO_PREDIO, CODI_PRED_PRE, CODI_ANIM_ANI, CODIGO_TECNICO, TIPO_IDEN_ANI, CARA_ANIM_ANI, COD_PADRE_ANI, COD_MADRE_ANI, TO_CHAR(FECH_NACI_ANI, 'DD/MM/YYYY'), TO_CHAR(FECH_MUER_ANI, 'DD/MM/YYYY'), ESPE_ANIM_ANI, RAZA_ANIM_RAZ, CATE_ANIM_CAT, CODI_SEDE_SED, EMPL_RESP_PER, TO_CHAR(FECH_MODI, 'DD/MM/YYYY'), NOMB_ANIM_ANI, CODI_DEPA_DPT, CODI_PROV_TPR, CODI_DIST_TDI, MOTIVO_INGRESO, '', EDAD_ANO, EDAD_MES, EDAD_SEMANA, EDAD_DIA, '' AS UNO, '2' AS DOS, ROWNUM AS FILA  FROM ANIMALES_PADRON WHERE CODI_SEDE_SED='" & Login.ComboBoxSede.Text.Substring(0, 3) & "' AND  FECH_MODI >=TO_DATE ('" & ultiFecha & "', 'dd/MM/yyyy') ORDER BY FILA) WHERE FILA>" & inicio.ToString & " AND FILA<=" & fin.ToString

                    Dim path As String = url & "sadescargasSQL.jsp"
                    ' Page requests carry the real sede code in s, along with the same date in f.
                    Dim ini As String = "s=" & Login.ComboBoxSede.Text.Substring(0, 3) & "&i=xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx&f=" & ultiFecha & "&SQLpro=" & SQLpro & "&SQLpre=" & SQLpre & "&SQLani=" & SQLani

                    Dim requ As System.Net.HttpWebRequest
                    Dim respq As System.Net.HttpWebResponse
                    requ = CType(WebRequest.Create(path), HttpWebRequest)
                    requ.Timeout = 50000000
                    Dim myWriter As StreamWriter
                    requ.Method = "POST"
                    requ.Accept = "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*"
                    requ.ContentType = "application/x-www-form-urlencoded"
                    requ.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
                    requ.ContentLength = ini.Length
                    myWriter = New StreamWriter(requ.GetRequestStream(), System.Text.Encoding.Default)
                    myWriter.Write(ini)
                    myWriter.Close()
                    respq = CType(requ.GetResponse(), HttpWebResponse)
                    Dim reader As StreamReader = New StreamReader(respq.GetResponseStream(), System.Text.Encoding.Default)
                    mensaje = reader.ReadToEnd()
                    reader.Close()
                    respq.Close()

                Catch ex As Exception
                    MessageBox.Show("Error 006", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    respuesta = "Error 006" + vbCrLf + ex.ToString
                    ' siguiente False skips the insert block below, and termProd ends the loop
                    ' after this pass.
                    siguiente = False
                    termProd = 1
                End Try

                If siguiente Then

                    ' The page reply uses the same layout as the count reply: sections at elements
                    ' 2, 4 and 6. A reply with fewer than seven elements throws on indexing, which
                    ' the catch below reports before it ends the loop.
                    Dim dats() As String = mensaje.Split("|")

                    Try
                        connection.ConnectionString = Login.PDAConeccion
                        Dim myCommand As SqlCeCommand = connection.CreateCommand()

                        Dim nfila As Integer = 0
                        Dim fila As Integer = 0
                        Dim insProd As Integer = 0
                        Dim insPred As Integer = 0
                        Dim insTraz As Integer = 0
                        Dim cant As Integer = 0
                        Dim adapter As New SqlCeDataAdapter
                        Dim command As New SqlCeCommand
                        Dim dtset As New DataSet
                        command.Connection = connection
                        Dim sql As String = ""
                        Dim cadena As String = ""
                        Dim thora As DateTime
                        thora = DateTime.Now

                        ' A section holding only whitespace counts as empty. Each non-empty
                        ' section is inserted by its own routine, and each routine opens and
                        ' closes the connection itself.
                        If dats(2).Trim.Length > 0 Then
                            insertarPro(dats(2))
                            insProd = 1
                        Else
                            insProd = 0
                        End If

                        If dats(4).Trim.Length > 0 Then
                            insertarPre(dats(4))
                            insPred = 1
                        Else
                            insPred = 0
                        End If

                        If dats(6).Trim.Length > 0 Then
                            insertarTraza(dats(6))
                            insTraz = 1
                        Else
                            insTraz = 0
                        End If

                        ' The loop continues while any of the three tables still returns rows, so
                        ' the largest table decides how many pages are fetched. Example: 2,345
                        ' producers and 800 animals give inserts for rows 1 to 1000, 1001 to 2000
                        ' and 2001 to 3000. The window 3001 to 4000 is empty for all three, so the
                        ' else branch ends the download.
                        If (insProd + insPred + insTraz) > 0 Then
                            termProd = 0
                            respuesta = respuesta & "Actualizados registros de " & inicio.ToString & " a " & fin.ToString & vbCrLf


                            inicio = inicio + 1000
                            fin = fin + 1000

                            ' Each bar's maximum comes from its own count, so a smaller table
                            ' reaches its maximum first. Setting Value past Maximum throws, and
                            ' these empty catches keep that from stopping the download.
                            Try
                                ProgressBarPro.Value = ProgressBarPro.Value + 1
                            Catch ex As Exception
                            End Try
                            Try
                                ProgressBarPre.Value = ProgressBarPre.Value + 1
                            Catch ex As Exception
                            End Try
                            Try
                                ProgressBarAni.Value = ProgressBarAni.Value + 1
                            Catch ex As Exception
                            End Try

                        Else
                            ' insertarID writes this literal as ID_FAENA and the current time as
                            ' FHECHA_UP. The next download filters FECH_MODI from that date, and
                            ' the upload handlers send it as fe.
                            insertarID("xxxxxxxxxxxxxxxxxxxx")
                            termProd = 1
                            respuesta = respuesta + "* Tabla PRODUCTORES actualizada correctamente." + vbCrLf + "* Tabla PREDIOS actualizada correctamente." + vbCrLf + "* Tabla TRAZABILDAD actualizada correctamente." + vbCrLf + "* Tablas VIGILANCIA ACTIVA actualizadas correctamente." + vbCrLf + "* Tablas OCURRENCIAS actualizadas correctamente." + vbCrLf
                        End If
                    Catch ex As Exception
                        ' The connection is closed quietly in case an insert routine left it open,
                        ' then the exception is shown and the loop ends.
                        Try
                            connection.Close()
                        Catch ex1 As Exception
                        End Try
                        MessageBox.Show(ex.ToString)
                        termProd = 1
                    End Try

                End If
            End If

        End While

        Cursor.Current = Cursors.Default

        ' The normal layout returns after the loop, whether it ended by success or by error.
        TextBox1.Height = 223

        guardarLog()

    End Sub
    ''' <summary>
    ''' Replaces the whole SEDES_INEI table with pairs parsed from resv. Records are separated by
    ''' '}'. Within a record, '[' is removed and the rest is split on ']'. Example:
    ''' "[001][A]}[002][B]" gives the rows (001, A) and (002, B).
    ''' </summary>
    Public Sub insertarSede(ByVal resv As String)
        connection.ConnectionString = Login.PDAConeccion

        Dim nfila As Integer = 0
        Dim fila As Integer = 0
        Dim insProd As Integer = 0
        Dim insPred As Integer = 0
        Dim insTraz As Integer = 0
        Dim cant As Integer = 0
        Dim adapter As New SqlCeDataAdapter
        Dim command As New SqlCeCommand
        Dim dtset As New DataSet
        command.Connection = connection
        Dim sql As String = ""
        Dim cadena As String = ""
        Dim thora As DateTime
        thora = DateTime.Now

        Dim myCommand As SqlCeCommand = connection.CreateCommand

        ' The DELETE runs outside any Try and before any parsing. If it throws, the exception goes
        ' to the caller. If it succeeds, the table stays empty even when no record inserts.
        myCommand.CommandText = "DELETE FROM SEDES_INEI"

        connection.Open()
        myCommand.ExecuteNonQuery()

        Dim sedes() As String = resv.Split("}")

        ' The raw text is shown in a dialog before any rows are inserted.
        MessageBox.Show(resv)

        For i As Integer = 0 To sedes.Length - 1
            ' A record that fails to parse or insert is skipped with no message. For example, an
            ' empty piece after a trailing '}' splits into a single element, so dat(1) throws.
            Try
                Dim comad As SqlCeCommand = connection.CreateCommand

                ' Removing '[' first leaves "001]A]". Splitting that on ']' gives "001", "A" and a
                ' trailing empty element, of which only the first two are used.
                Dim cad As String = sedes(i).Replace("[", "")

                Dim dat() As String = cad.Split("]")

                comad.CommandText = "INSERT INTO SEDES_INEI VALUES(@Param1, @Param2)"
                Dim myParameter As New System.Data.SqlServerCe.SqlCeParameter("@Param1", System.Data.SqlDbType.NVarChar)
                comad.Parameters.Add(myParameter)

                myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param2", System.Data.SqlDbType.NVarChar)
                comad.Parameters.Add(myParameter)

                comad.Prepare()
                
                comad.Parameters("@Param1").Value = dat(0)
                comad.Parameters("@Param2").Value = dat(1)

                comad.ExecuteNonQuery()

            Catch ex As Exception
            End Try
        Next
        connection.Close()
        TextBox1.Height = 223
    End Sub

    ''' <summary>
    ''' Records that a download finished. The ID_FAENA is set from resv (trimmed) and FHECHA_UP from
    ''' the device clock.
    ''' </summary>
    Public Sub insertarID(ByVal resv As String)
        connection.ConnectionString = Login.PDAConeccion

        Dim nfila As Integer = 0
        Dim fila As Integer = 0
        Dim insProd As Integer = 0
        Dim insPred As Integer = 0
        Dim insTraz As Integer = 0
        Dim cant As Integer = 0
        Dim adapter As New SqlCeDataAdapter
        Dim command As New SqlCeCommand
        Dim dtset As New DataSet
        command.Connection = connection
        Dim sql As String = ""
        Dim cadena As String = ""
        Dim thora As DateTime
        thora = DateTime.Now

        Dim myCommand As SqlCeCommand = connection.CreateCommand

        ' There is no WHERE clause, so every row of CONTROL1 is updated. With an empty table
        ' nothing changes, and later reads of Rows(0) fall into their catch blocks.
        myCommand.CommandText = "UPDATE CONTROL1 SET ID_FAENA=@Param1, FHECHA_UP=@Param2"

        Dim myParameter As New System.Data.SqlServerCe.SqlCeParameter("@Param1", System.Data.SqlDbType.NVarChar)
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param2", System.Data.SqlDbType.DateTime)
        myCommand.Parameters.Add(myParameter)

        connection.Open()
        myCommand.Prepare()

        myCommand.Parameters("@Param1").Value = resv.Trim
        ' This timestamp becomes the next download's lower bound on FECH_MODI, so rows changed on
        ' the server before it are not downloaded again.
        myCommand.Parameters("@Param2").Value = DateTime.Now

        myCommand.ExecuteNonQuery()
        connection.Close()

    End Sub

    ''' <summary>
    ''' Inserts one page of downloaded producers. resv is split on '}' into records. Each record has
    ''' '[' removed and is split on ']', and the positions follow the column order of SQLpro. Every
    ''' row is stored with PDA=2, so the upload queries and Btn_limpiarPDA_Click, which select
    ''' PDA=1, leave it alone. A row that fails is reported in respuesta, and the remaining rows are
    ''' still inserted.
    ''' </summary>
    Public Sub insertarPro(ByVal resv As String)
        connection.ConnectionString = Login.PDAConeccion

        Dim nfila As Integer = 0
        Dim fila As Integer = 0
        Dim insProd As Integer = 0
        Dim insPred As Integer = 0
        Dim insTraz As Integer = 0
        Dim cant As Integer = 0
        Dim adapter As New SqlCeDataAdapter
        Dim command As New SqlCeCommand
        Dim dtset As New DataSet
        command.Connection = connection
        Dim sql As String = ""
        Dim cadena As String = ""

        Dim thora, thora2 As DateTime
        thora2 = DateTime.Now

        Dim myCommand As SqlCeCommand = connection.CreateCommand

        'productores
        myCommand.CommandText = "insert into productores_padron(CODI_SEDE_SED, CODI_PROD_PRO, TIPO_PERS_PRO, APEL_PATE_PRO, APEL_MATE_PRO, NOMB_PROD_PRO, NUME_DOCU_PRO, RAZO_SOCI_PRO, RUC_PROD_PRO, DIRE_PROD_PRO, TELF_PROD_PRO, EMAIL_PROD_PRO, EMAIL_PROD_ASE, CODI_DEPA_PRO, CODI_PROV_PRO, CODI_DIST_PRO, PDA) values(@Param1, @Param2, @Param3, @Param4, @Param5, @Param6, @Param7, @Param8, @Param9, @Param10, @Param11, @Param12, @Param13, @Param14, @Param15, @Param16, @Param17)"
        ' The parameters are declared once with their types. The same prepared command is then
        ' re-executed for every record with new values.
        Dim myParameter As New System.Data.SqlServerCe.SqlCeParameter("@Param1", System.Data.SqlDbType.NChar) 'CODI_SEDE_SED
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param2", System.Data.SqlDbType.NChar) 'CODI_PROD_PRO
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param3", System.Data.SqlDbType.NChar) ' TIPO_PERS_PRO
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param4", System.Data.SqlDbType.NVarChar) 'APEL_PATE_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param5", System.Data.SqlDbType.NVarChar) 'APEL_MATE_PRO
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param6", System.Data.SqlDbType.NVarChar) 'NOMB_PROD_PRO
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param7", System.Data.SqlDbType.NVarChar) 'NUME_DOCU_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param8", System.Data.SqlDbType.NVarChar) 'RAZO_SOCI_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param9", System.Data.SqlDbType.NChar) 'RUC_PROD_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param10", System.Data.SqlDbType.NVarChar) 'DIRE_PROD_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param11", System.Data.SqlDbType.NVarChar) 'TELF_PROD_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param12", System.Data.SqlDbType.NVarChar) 'EMAIL_PROD_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param13", System.Data.SqlDbType.NVarChar) 'EMAIL_PROD_ASE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param14", System.Data.SqlDbType.NChar) 'CODI_DEPA_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param15", System.Data.SqlDbType.NChar) 'CODI_PROV_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param16", System.Data.SqlDbType.NChar) 'CODI_DIST_PRO
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param17", System.Data.SqlDbType.Int) 'PDA
        myCommand.Parameters.Add(myParameter)
        ' The connection is opened once for the whole page. It is only cycled every hundred rows
        ' inside the loop and closed at the end.
        connection.Open()
        myCommand.Prepare()
        Dim posterior As String = ""
        ' Splitting on '}' can yield empty pieces, for example before a leading separator. The
        ' check below skips those without counting them.
        Dim registros() As String = resv.Split("}")
        Dim nombre As String = ""
        Dim nombre2 As String = ""

        For i As Integer = 0 To registros.Length - 1

            cadena = registros(i)

            If cadena = "" Then
                Continue For
            End If

            Try
                fila = fila + 1
                nfila = nfila + 1
                ' At the hundredth processed record the connection is closed and reopened, and the
                ' form title shows progress such as "100/2501 Prod.". The total counts every piece
                ' of the split, including empty ones. fila restarts at 1 rather than 0, so later
                ' cycles happen every 99 records: at 100, 199, 298 and so on.
                If fila = 100 Then
                    Me.Text = nfila.ToString & "/" & registros.Length.ToString & " Prod."
                    fila = 1
                    connection.Close()
                    connection.Open()
                End If

                ' A record "[P1][x][N]" becomes "P1]x]N]" and splits into "P1", "x", "N" and a
                ' trailing empty element. dat(i) is therefore the i-th selected column.
                Dim cad As String = cadena.Replace("[", "")

                Dim dat() As String = cad.Split("]")
                
                ' The sede is taken from the login selection, not from the record, so every row of
                ' the page gets the same code.
                myCommand.Parameters("@Param1").Value = Login.ComboBoxSede.Text.Substring(0, 3) 'CODI_SEDE_SED
                ' In SQLpro, position 1 is the formatted FECH_MODI and positions 9 to 12 repeat
                ' the name and document columns. Those positions are not stored.
                myCommand.Parameters("@Param2").Value = dat(0) 'CODI_PROD_PRO
                myCommand.Parameters("@Param3").Value = dat(2).Trim 'TIPO_PERS_PRO
                myCommand.Parameters("@Param4").Value = dat(3) 'APEL_PATE_PRO
                myCommand.Parameters("@Param5").Value = dat(4) 'APEL_MATE_PRO
                myCommand.Parameters("@Param6").Value = dat(5) 'NOMB_PROD_PRO
                myCommand.Parameters("@Param7").Value = dat(6) 'NUME_DOCU_PRO
                myCommand.Parameters("@Param8").Value = dat(7) 'RAZO_SOCI_PRO

                myCommand.Parameters("@Param9").Value = dat(8) 'RUC_PROD_PRO
                ' Positions 13 to 19 follow the duplicated columns. Position 16 is the second copy
                ' of EMAIL_PROD_PRO in SQLpro and is stored as EMAIL_PROD_ASE.
                myCommand.Parameters("@Param10").Value = dat(13) 'DIRE_PROD_PRO
                myCommand.Parameters("@Param11").Value = dat(14) 'TELF_PROD_PRO
                myCommand.Parameters("@Param12").Value = dat(15) 'EMAIL_PROD_PRO
                myCommand.Parameters("@Param13").Value = dat(16) 'EMAIL_PROD_ASE
                myCommand.Parameters("@Param14").Value = dat(17).Trim 'CODI_DEPA_PRO
                myCommand.Parameters("@Param15").Value = dat(18).Trim 'CODI_PROV_PRO
                myCommand.Parameters("@Param16").Value = dat(19).Trim 'CODI_DIST_PRO

                ' PDA=2 marks a row as downloaded rather than created on the device.
                myCommand.Parameters("@Param17").Value = 2 'PDA
                myCommand.ExecuteNonQuery()

                cant = cant + cant

            Catch ex As Exception
                ' The error text and the raw record are appended to respuesta, so the log shows
                ' which records were rejected and why.
                respuesta = respuesta & "* " & ex.Message & ": " & cadena & vbCrLf
            End Try
            registros(i) = ""
        Next
        Try
            ' The close is guarded because the connection may already be closed after an
            ' exception.
            connection.Close()
        Catch ex As Exception
        End Try
        thora = DateTime.Now

    End Sub

    ''' <summary>
    ''' Inserts one page of downloaded predios. Records are split on '}' and their fields on ']' as
    ''' in insertarPro. All 32 fields map one to one, in the order SQLpre selects them, and each row
    ''' is stored with PDA=2. The connection is cycled every hundred rows, and a failing row is
    ''' logged in respuesta without stopping the page.
    ''' </summary>
    Public Sub insertarPre(ByVal resv As String)
        connection.ConnectionString = Login.PDAConeccion

        Dim nfila As Integer = 0
        Dim fila As Integer = 0
        Dim insProd As Integer = 0
        Dim insPred As Integer = 0
        Dim insTraz As Integer = 0
        Dim cant As Integer = 0
        Dim adapter As New SqlCeDataAdapter
        Dim command As New SqlCeCommand
        Dim dtset As New DataSet
        command.Connection = connection
        Dim sql As String = ""
        Dim cadena As String = ""

        Dim thora, thora2 As DateTime
        thora2 = DateTime.Now

        Dim myCommand As SqlCeCommand = connection.CreateCommand

        myCommand.CommandText = "insert into predios_padron(CODI_PROD_PRO, CODI_PRED_PRE, UNID_CATA_PRE, CODI_SEDE_SED, EMPL_RESP_REG, NOMB_PRED_PRE, AREA_PRED_PRE, REFE_PRED_PRE, CODI_DEPA_PRE, CODI_PROV_PRE, CODI_DIST_PRE, LOCA_PRED_PRE, LATI_PRE_PRE, LONG_PRED_PRE, ALTI_PRED_PRE, APEL_PROP_PRE, NOMB_PROP_PRE, TIPO_DOCU_PRO, NUME_DOCU_IDE, DIRE_PROP_PRE, CODI_DEPA_PRO, CODI_PROV_PRO, CODI_DIST_PRO, REFE_PROP_PRE, RUC_PROP_PRE, TELE_PROP_PRE, SINO_NOMB_PRE, NUME_ZONA_HOR, RUC_PRED_PRE, COND_PRED_PRE, USER_CREA, USER_MODI, PDA) values(@Param1, @Param2, @Param3, @Param4, @Param5, @Param6, @Param7, @Param8, @Param9, @Param10, @Param11, @Param12, @Param13, @Param14, @Param15, @Param16, @Param17, @Param18, @Param19, @Param20, @Param21, @Param22, @Param23, @Param24, @Param25, @Param26, @Param27, @Param28, @Param29, @Param30, @Param31, @Param32, @Param33)"
        Dim myParameter As New System.Data.SqlServerCe.SqlCeParameter("@Param1", System.Data.SqlDbType.NChar)  'CODI_PROD_PRO
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param2", System.Data.SqlDbType.NChar) 'CODI_PRED_PRE
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param3", System.Data.SqlDbType.NChar) ' UNID_CATA_PRE
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param4", System.Data.SqlDbType.NVarChar) 'CODI_SEDE_SED
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param5", System.Data.SqlDbType.NVarChar) 'EMPL_RESP_REG
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param6", System.Data.SqlDbType.NVarChar) 'NOMB_PRED_PRE
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param7", System.Data.SqlDbType.Float) 'AREA_PRED_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param8", System.Data.SqlDbType.NVarChar) 'REFE_PRED_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param9", System.Data.SqlDbType.NChar) 'CODI_DEPA_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param10", System.Data.SqlDbType.NChar) 'CODI_PROV_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param11", System.Data.SqlDbType.NChar) 'CODI_DIST_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param12", System.Data.SqlDbType.NVarChar) 'LOCA_PRED_PRE
        myCommand.Parameters.Add(myParameter)


        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param13", System.Data.SqlDbType.Float) 'LATI_PRE_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param14", System.Data.SqlDbType.Float) 'LONG_PRED_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param15", System.Data.SqlDbType.Float) 'ALTI_PRED_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param16", System.Data.SqlDbType.NVarChar) 'APEL_PROP_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param17", System.Data.SqlDbType.NVarChar) 'NOMB_PROP_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param18", System.Data.SqlDbType.NVarChar) 'TIPO_DOCU_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param19", System.Data.SqlDbType.NChar) 'NUME_DOCU_IDE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param20", System.Data.SqlDbType.NVarChar) 'DIRE_PROP_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param21", System.Data.SqlDbType.NVarChar) 'CODI_DEPA_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param22", System.Data.SqlDbType.NVarChar) 'CODI_PROV_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param23", System.Data.SqlDbType.NVarChar) 'CODI_DIST_PRO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param24", System.Data.SqlDbType.NVarChar) 'REFE_PROP_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param25", System.Data.SqlDbType.NChar) 'RUC_PROP_PRE
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param26", System.Data.SqlDbType.NVarChar) 'TELE_PROP_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param27", System.Data.SqlDbType.NVarChar) 'SINO_NOMB_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param28", System.Data.SqlDbType.NChar) 'NUME_ZONA_HOR
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param29", System.Data.SqlDbType.NVarChar) 'RUC_PRED_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param30", System.Data.SqlDbType.NVarChar) 'COND_PRED_PRE
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param31", System.Data.SqlDbType.NVarChar) 'USER_CREA
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param32", System.Data.SqlDbType.NVarChar) 'USER_MODI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param33", System.Data.SqlDbType.Int) 'PDA
        myCommand.Parameters.Add(myParameter)
        connection.Open()
        myCommand.Prepare()
        Dim posterior As String = ""
        Dim registros() As String = resv.Split("}")
        Dim nombre As String = ""
        Dim nombre2 As String = ""
        For i As Integer = 0 To registros.Length - 1
            cadena = registros(i)

            If cadena = "" Then
                Continue For
            End If

            Try
                fila = fila + 1
                nfila = nfila + 1
                If fila = 100 Then
                    Me.Text = nfila.ToString & "/" & registros.Length.ToString & " Pred."
                    fila = 1
                    connection.Close()
                    connection.Open()
                End If

                Dim cad As String = cadena.Replace("[", "")

                Dim dat() As String = cad.Split("]")
                
                ' Every text field is trimmed. NChar columns are padded by the server query, and
                ' trimming keeps stored codes free of that padding.
                myCommand.Parameters("@Param1").Value = dat(0).Trim 'CODI_PROD_PRO
                myCommand.Parameters("@Param2").Value = dat(1).Trim 'CODI_PRED_PRE
                myCommand.Parameters("@Param3").Value = dat(2).Trim 'UNID_CATA_PRE
                myCommand.Parameters("@Param4").Value = dat(3).Trim 'CODI_SEDE_SED
                myCommand.Parameters("@Param5").Value = dat(4).Trim 'EMPL_RESP_REG
                myCommand.Parameters("@Param6").Value = dat(5).Trim 'NOMB_PRED_PRE
                ' Val reads the leading number using '.' as the decimal point whatever the device
                ' culture is. Example: Val("-12.05") is -12.05. A blank or non-numeric field gives
                ' 0, so missing area and coordinate values are stored as 0 rather than NULL.
                myCommand.Parameters("@Param7").Value = Val(dat(6).Trim) 'AREA_PRED_PRE
                myCommand.Parameters("@Param8").Value = dat(7).Trim 'REFE_PRED_PRE
                myCommand.Parameters("@Param9").Value = dat(8).Trim 'CODI_DEPA_PRE
                myCommand.Parameters("@Param10").Value = dat(9).Trim 'CODI_PROV_PRE
                myCommand.Parameters("@Param11").Value = dat(10).Trim 'CODI_DIST_PRE
                myCommand.Parameters("@Param12").Value = dat(11).Trim 'LOCA_PRED_PRE

                myCommand.Parameters("@Param13").Value = Val(dat(12).Trim) 'LATI_PRE_PRE
                myCommand.Parameters("@Param14").Value = Val(dat(13).Trim) 'LONG_PRED_PRE
                myCommand.Parameters("@Param15").Value = Val(dat(14).Trim) 'ALTI_PRED_PRE
                myCommand.Parameters("@Param16").Value = dat(15).Trim 'APEL_PROP_PRE
                myCommand.Parameters("@Param17").Value = dat(16).Trim 'NOMB_PROP_PRE
                myCommand.Parameters("@Param18").Value = dat(17).Trim 'TIPO_DOCU_PRO
                myCommand.Parameters("@Param19").Value = dat(18).Trim 'NUME_DOCU_IDE
                myCommand.Parameters("@Param20").Value = dat(19).Trim 'DIRE_PROP_PRE
                myCommand.Parameters("@Param21").Value = dat(20).Trim 'CODI_DEPA_PRO
                myCommand.Parameters("@Param22").Value = dat(21).Trim 'CODI_PROV_PRO
                myCommand.Parameters("@Param23").Value = dat(22).Trim 'CODI_DIST_PRO
                myCommand.Parameters("@Param24").Value = dat(23).Trim 'REFE_PROP_PRE
                myCommand.Parameters("@Param25").Value = dat(24).Trim 'RUC_PROP_PRE
                myCommand.Parameters("@Param26").Value = dat(25).Trim 'TELE_PROP_PRE
                myCommand.Parameters("@Param27").Value = dat(26).Trim 'SINO_NOMB_PRE
                myCommand.Parameters("@Param28").Value = dat(27).Trim ' NUME_ZONA_HOR

                myCommand.Parameters("@Param29").Value = dat(28).Trim 'RUC_PRED_PRE
                myCommand.Parameters("@Param30").Value = dat(29).Trim 'COND_PRED_PRE
                myCommand.Parameters("@Param31").Value = dat(30).Trim 'USER_CREA
                myCommand.Parameters("@Param32").Value = dat(31).Trim 'USER_MODI

                ' Downloaded predios are marked PDA=2, outside the PDA=1 set that uploads and
                ' purges work on.
                myCommand.Parameters("@Param33").Value = 2 'PDA
                myCommand.ExecuteNonQuery()

                cant = cant + cant

            Catch ex As Exception
                ' As with producers, the error message and raw record go to respuesta, and the
                ' loop moves to the next record.
                respuesta = respuesta & "* " & ex.Message & ": " & cadena & vbCrLf
            End Try

        Next

        Try
            connection.Close()
        Catch ex As Exception
        End Try
        thora = DateTime.Now

    End Sub

    ''' <summary>
    ''' Inserts one page of downloaded animals. Records are split on '}' and fields on ']', in the
    ''' order SQLani selects them. Each row is stored with PDA=2. The connection is cycled every
    ''' hundred rows, and failing rows are logged and skipped.
    ''' </summary>
    Public Sub insertarTraza(ByVal resv As String)
        connection.ConnectionString = Login.PDAConeccion

        Dim nfila As Integer = 0
        Dim fila As Integer = 0
        Dim insProd As Integer = 0
        Dim insPred As Integer = 0
        Dim insTraz As Integer = 0
        Dim cant As Integer = 0
        Dim adapter As New SqlCeDataAdapter
        Dim command As New SqlCeCommand
        Dim dtset As New DataSet
        command.Connection = connection
        Dim sql As String = ""
        Dim cadena As String = ""

        Dim thora, thora2 As DateTime
        thora2 = DateTime.Now

        Dim myCommand As SqlCeCommand = connection.CreateCommand


        'INSERTAR ANIMALES **********************************************************
        myCommand.CommandText = "INSERT INTO ANIMALES_PADRON (CODI_PROD_PRO, CODIGO_PREDIO, CODI_PRED_PRE, CODI_ANIM_ANI, CODIGO_TECNICO, TIPO_IDEN_ANI, CARA_ANIM_ANI, COD_PADRE_ANI, COD_MADRE_ANI, FECH_NACI_ANI, FECH_MUER_ANI, ESPE_ANIM_ANI, RAZA_ANIM_RAZ, CATE_ANIM_CAT, CODI_SEDE_SED, EMPL_RESP_PER, FECH_CREA, NOMB_ANIM_ANI, CODI_DEPA_DPT, CODI_PROV_TPR, CODI_DIST_TDI, MOTIVO_INGRESO, FOTO_ANIMAL, EDAD_ANO, EDAD_MES, EDAD_SEMANA, EDAD_DIA, CODI_PLCA_AVE, PDA) values(@Param1, @Param2, @Param3, @Param4, @Param5, @Param6, @Param7, @Param8, @Param9, @Param10, @Param11, @Param12, @Param13, @Param14, @Param15, @Param16, @Param17, @Param18, @Param19, @Param20, @Param21, @Param22, @Param23, @Param24, @Param25, @Param26, @Param27, @Param28, @Param29)"
        Dim myParameter As New System.Data.SqlServerCe.SqlCeParameter("@Param1", System.Data.SqlDbType.NChar) 'CODI_PROD_PRO
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param2", System.Data.SqlDbType.NChar) 'CODIGO_PREDIO
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param3", System.Data.SqlDbType.NVarChar) 'CODI_PRED_PRE
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param4", System.Data.SqlDbType.NVarChar) 'CODI_ANIM_ANI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param5", System.Data.SqlDbType.NChar) 'CODIGO_TECNICO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param6", System.Data.SqlDbType.NVarChar) 'TIPO_IDEN_ANI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param7", System.Data.SqlDbType.NVarChar) 'CARA_ANIM_ANI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param8", System.Data.SqlDbType.NChar) 'COD_PADRE_ANI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param9", System.Data.SqlDbType.NChar) 'COD_MADRE_ANI
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param10", System.Data.SqlDbType.DateTime) 'FECH_NACI_ANI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param11", System.Data.SqlDbType.DateTime) 'FECH_MUER_ANI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param12", System.Data.SqlDbType.NVarChar) 'ESPE_ANIM_ANI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param13", System.Data.SqlDbType.Decimal) 'RAZA_ANIM_RAZ
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param14", System.Data.SqlDbType.Decimal) 'CATE_ANIM_CAT
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param15", System.Data.SqlDbType.Decimal) 'CODI_SEDE_SED
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param16", System.Data.SqlDbType.NVarChar) 'EMPL_RESP_PER
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param17", System.Data.SqlDbType.DateTime) 'FECH_CREA
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param18", System.Data.SqlDbType.NChar) 'NOMB_ANIM_ANI
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param19", System.Data.SqlDbType.NVarChar) 'CODI_DEPA_DPT
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param20", System.Data.SqlDbType.NVarChar) 'CODI_PROV_TPR
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param21", System.Data.SqlDbType.NVarChar) 'CODI_DIST_TDI
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param22", System.Data.SqlDbType.NVarChar) 'MOTIVO_INGRESO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param23", System.Data.SqlDbType.NChar) 'FOTO_ANIMAL
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param24", System.Data.SqlDbType.NVarChar) 'EDAD_ANO
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param25", System.Data.SqlDbType.NVarChar) 'EDAD_MES
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param26", System.Data.SqlDbType.NVarChar) 'EDAD_SEMANA
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param27", System.Data.SqlDbType.NVarChar) 'EDAD_DIA
        myCommand.Parameters.Add(myParameter)
        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param28", System.Data.SqlDbType.NVarChar) 'CODI_PLCA_AVE
        myCommand.Parameters.Add(myParameter)

        myParameter = New System.Data.SqlServerCe.SqlCeParameter("@Param29", System.Data.SqlDbType.Int) 'PDA
        myCommand.Parameters.Add(myParameter)

        connection.Open()
        myCommand.Prepare()
        Dim posterior As String = ""
        Dim registros() As String = resv.Split("}")
        Dim nombre As String = ""
        Dim nombre2 As String = ""
        For i As Integer = 0 To registros.Length - 1
            cadena = registros(i)

            If cadena = "" Then
                Continue For
            End If

            Try
                fila = fila + 1
                nfila = nfila + 1
                If fila = 100 Then
                    Me.Text = nfila.ToString & "/" & registros.Length.ToString & " Traza."
                    fila = 1
                    connection.Close()
                    connection.Open()
                End If

                Dim cad As String = cadena.Replace("[", "")

                Dim dat() As String = cad.Split("]")
                
                myCommand.Parameters("@Param1").Value = dat(0).Trim 'CODI_PROD_PRO
                myCommand.Parameters("@Param2").Value = dat(1).Trim 'CODIGO_PREDIO
                myCommand.Parameters("@Param3").Value = dat(2).Trim 'CODI_PRED_PRE
                myCommand.Parameters("@Param4").Value = dat(3).Trim 'CODI_ANIM_ANI
                ' All spaces are removed from CODIGO_TECNICO, not only the outer ones. For
                ' example, "AB 12 3" is stored as "AB123".
                myCommand.Parameters("@Param5").Value = dat(4).Trim.Replace(" ", "") 'CODIGO_TECNICO
                myCommand.Parameters("@Param6").Value = dat(5).Trim 'TIPO_IDEN_ANI
                myCommand.Parameters("@Param7").Value = dat(6).Trim 'CARA_ANIM_ANI
                myCommand.Parameters("@Param8").Value = dat(7).Trim 'COD_PADRE_ANI
                myCommand.Parameters("@Param9").Value = dat(8).Trim 'COD_MADRE_ANI
                myCommand.Parameters("@Param10").Value = dat(9).Trim 'FECH_NACI_ANI
                ' A blank birth or death date is stored as NULL. A non-blank date is passed as
                ' text to the DateTime parameter. If it cannot be converted, ExecuteNonQuery
                ' throws and the row is logged as rejected.
                If dat(9).Trim = "" Then
                    myCommand.Parameters("@Param10").Value = DBNull.Value
                Else
                    myCommand.Parameters("@Param10").Value = dat(9).Trim 'FECH_NACI_ANI
                End If

                If dat(10).Trim = "" Then
                    myCommand.Parameters("@Param11").Value = DBNull.Value
                Else
                    myCommand.Parameters("@Param11").Value = dat(10).Trim 'FECH_MUER_ANI
                End If

                myCommand.Parameters("@Param12").Value = dat(11).Trim 'ESPE_ANIM_ANI
                myCommand.Parameters("@Param13").Value = dat(12).Trim 'RAZA_ANIM_RAZ
                myCommand.Parameters("@Param14").Value = dat(13).Trim 'CATE_ANIM_CAT
                myCommand.Parameters("@Param15").Value = dat(14).Trim 'CODI_SEDE_SED
                myCommand.Parameters("@Param16").Value = dat(15).Trim 'EMPL_RESP_PER
                ' Position 16 of SQLani is the server's FECH_MODI, and it is stored here as
                ' FECH_CREA.
                myCommand.Parameters("@Param17").Value = dat(16).Trim 'FECH_CREA
                myCommand.Parameters("@Param18").Value = dat(17).Trim 'NOMB_ANIM_ANI
                myCommand.Parameters("@Param19").Value = dat(18).Trim 'CODI_DEPA_DPT
                myCommand.Parameters("@Param20").Value = dat(19).Trim 'CODI_PROV_TPR
                myCommand.Parameters("@Param21").Value = dat(20).Trim 'CODI_DIST_TDI
                myCommand.Parameters("@Param22").Value = dat(21).Trim 'MOTIVO_INGRESO
                ' Positions 22 and 27 are empty literals in SQLani. FOTO_ANIMAL and CODI_PLCA_AVE
                ' therefore arrive blank for every downloaded animal.
                myCommand.Parameters("@Param23").Value = dat(22).Trim 'FOTO_ANIMAL
                myCommand.Parameters("@Param24").Value = dat(23).Trim 'EDAD_ANO
                myCommand.Parameters("@Param25").Value = dat(24).Trim 'EDAD_MES
                myCommand.Parameters("@Param26").Value = dat(25).Trim 'EDAD_SEMANA
                myCommand.Parameters("@Param27").Value = dat(26).Trim 'EDAD_DIA
                myCommand.Parameters("@Param28").Value = dat(27).Trim 'CODI_PLCA_AVE

                myCommand.Parameters("@Param29").Value = 2 'PDA

                myCommand.ExecuteNonQuery()

                cant = cant + cant

            Catch ex As Exception
                respuesta = respuesta & "* " & ex.Message & ": " & cadena & vbCrLf
            End Try

        Next

        Try
            connection.Close()
        Catch ex As Exception
        End Try
        thora = DateTime.Now

    End Sub

''' <summary>
''' The local TDEPARTAMENTOS query runs before the timer is started. If it throws, the rest of this
''' handler is skipped, Timer1 stays disabled and TextBox1 never shows respuesta.
''' </summary>
Private Sub Transacciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim adapter As New SqlCeDataAdapter
        Dim connection As New SqlCeConnection
        Dim command As New SqlCeCommand
        Dim dtset As New DataSet

        connection.ConnectionString = Login.PDAConeccion

        command.Connection = connection
        adapter.SelectCommand = command

        command.CommandText = "SELECT * FROM TDEPARTAMENTOS "

        dtset.Tables.Clear()
        adapter.Fill(dtset)

        ' Ticks every 1000 ms. Each tick copies respuesta into TextBox1.
        Timer1.Interval = 1000
        Timer1.Enabled = True


    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        
    End Sub

    ''' <summary>
    ''' Uploads the photo of every local animal with PDA=1. Each row's pre-built string is split on
    ''' ']'. Element 13 gives the FOTO_ANIMAL path and element 3 the CODIGO_TECNICO value, and
    ''' cargarimagen is called once per row. Replies accumulate in respuesta.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        url = System.Configuration.ConfigurationManager.AppSettings("ServidorPDA")

        Try
            connection.ConnectionString = Login.PDAConeccion
            command.Connection = connection
            adapter.SelectCommand = command
            respuesta = ""
            ' This query builds the same 21-field animal string as the upload, so the photo path
            ' is at the same position.
            command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODIGO_PREDIO + '][' + CODI_ANIM_ANI + '][' + CODIGO_TECNICO + '][' + TIPO_IDEN_ANI + '][' + CARA_ANIM_ANI + '][' + COD_PADRE_ANI + '][' + COD_MADRE_ANI + '][' + CONVERT(NVARCHAR, FECH_NACI_ANI, 103) + '][' + CONVERT(NVARCHAR, FECH_MUER_ANI, 103) + '][' + ESPE_ANIM_ANI + '][' + RAZA_ANIM_RAZ + '][' + CATE_ANIM_CAT + '][' + FOTO_ANIMAL + '][' + MOTIVO_INGRESO + '][' + EDAD_ANO + '][' + EDAD_MES + '][' + EDAD_SEMANA + '][' + EDAD_DIA + '][' + CODI_PLCA_AVE + '][' + CONVERT(NVARCHAR, PDA) + ']' FROM ANIMALES_PADRON WHERE PDA=1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            Dim animales As String = ""
            Dim cadena() As String

            For i As Integer = 0 To dtset.Tables(0).Rows.Count - 1
                Dim cad1 As String = (dtset.Tables(0).Rows(i).Item(0)).ToString
                ' Splitting "[a][b]..." on ']' gives "[a", "[b" and so on, which is why '[' is
                ' removed from each used element. A row with a NULL column yields an empty string
                ' and only one element. Indexing it throws, which the outer catch reports, and
                ' that ends the whole loop.
                cadena = cad1.Split("]")
                cadena1 = cadena(13).Replace("[", "")
                codAni = cadena(3).Replace("[", "")
                ' cadena1 and codAni must already be set, because cargarimagen reads only those
                ' fields.
                cargarimagen()
            Next

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Reads the file named by cadena1 into memory and turns it into uppercase hexadecimal. It then
    ''' posts the hex as the ini field to cargarimg.jsp, with codAni as the query string. Errors are
    ''' shown and swallowed here, so Button5_Click continues with the next animal.
    ''' </summary>
    Public Sub cargarimagen()
        Cursor.Current = Cursors.WaitCursor
        Try

            'leer imagen
            Dim filename As String = cadena1
            Dim oFileStream As System.IO.FileStream
            oFileStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' A VB array bound is the last index, so Length - 1 gives exactly Length bytes. An
            ' empty file gives a zero-length array. The whole file is read in one Read call.
            Dim byteArray(oFileStream.Length - 1) As Byte
            oFileStream.Read(byteArray, 0, Convert.ToInt32(oFileStream.Length))
            oFileStream.Close()

            'convertir en hexadecimal
            Dim strHex1 As String = System.BitConverter.ToString(byteArray).Replace("-", "")

            ' The code travels as the bare query string after '?', not as a named parameter.
            Dim path As String = url & "cargarimg.jsp" & "?" & codAni
            Dim requ As System.Net.HttpWebRequest
            Dim respq As System.Net.HttpWebResponse
            Dim ress As String = ""
            Dim reads As String = ""
            requ = CType(WebRequest.Create(path), HttpWebRequest)
            ' 500,000,000 ms is about 5.8 days, ten times the timeout of the other posts.
            requ.Timeout = 500000000
            Dim myWriter As StreamWriter
            Dim parameters As String
            requ.Method = "POST"
            requ.Accept = "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*"
            requ.ContentType = "application/x-www-form-urlencoded"
            requ.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
            ' BitConverter.ToString writes two hex digits per byte plus dashes. With the dashes
            ' removed, the hex is exactly twice the file size, and the 4 added characters are
            ' "ini=". Example: a 3-byte file gives 6 hex characters and a length of 10, which
            ' matches the ASCII bytes written.
            requ.ContentLength = strHex1.Length + 4
            parameters = "ini=" & strHex1
            myWriter = New StreamWriter(requ.GetRequestStream(), System.Text.Encoding.ASCII)
            myWriter.Write(parameters)
            myWriter.Close()
            respq = CType(requ.GetResponse(), HttpWebResponse)
            Dim reader As StreamReader = New StreamReader(respq.GetResponseStream(), System.Text.Encoding.Default)
            ress = reader.ReadToEnd()
            reader.Close()
            respq.Close()
            ' Each photo adds its path, the reply (with '|' as line breaks) and a blank line to
            ' respuesta.
            respuesta = respuesta + cadena1 + ress.Replace("|", vbCrLf) + vbCrLf + vbCrLf
            strHex1 = ""
            ' The hex string can be large, about twice the file size in characters. It is released
            ' and a collection is forced before the next photo is read.
            System.GC.Collect()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' All handlers run on the UI thread, so this tick fires only once a handler returns. TextBox1
    ''' therefore shows respuesta after a long download or upload ends, not during it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TextBox1.Text = respuesta
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

    End Sub

    ''' <summary>
    ''' Tests connectivity by fetching a fixed public page. The body is read and not used, and
    ''' respuesta becomes "OK" on success or empty on failure.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        respuesta = ""
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim path As String = "http://www.google.com.pe"
            Dim requ As System.Net.HttpWebRequest
            Dim respq As System.Net.HttpWebResponse
            Dim ress As String = ""
            requ = CType(WebRequest.Create(path), HttpWebRequest)
            respq = CType(requ.GetResponse(), HttpWebResponse)
            Dim reader As StreamReader = New StreamReader(respq.GetResponseStream(), System.Text.Encoding.Default)
            ress = reader.ReadToEnd()
            reader.Close()
            respq.Close()
            respuesta = "OK"
        Catch ex As Exception
            respuesta = ""
            MessageBox.Show("Error de conección..." & vbCrLf & "Asegurese que el dispositivo este conectado a internet y que la direccion web sea la correcta.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds an upload payload from text files under Login.PDAruta &amp; "config" instead of the
    ''' database, using the same twelve section headers. The result is posted to carga.jsp with
    ''' lugar, sede and id fields. For producers, predios and trazabilidad, only lines ending in
    ''' "[1]" are sent. The other files are sent whole, and no bracket rewriting or character
    ''' replacement is applied.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim hoy As DateTime = DateTime.Now
        Dim fact As String = hoy.ToString("dd/MM/yy")


        Dim sede As String = ""
        respuesta = ""
        Dim valor As Boolean = True
        Dim ini As String = ""
        Dim resp As String = ""
        Dim idFaena As String = ""
        Dim inei As String = ""

        Try
            idFaena = Login.ComboBoxSede.Text.Substring(0, 3)
            
        Catch ex As Exception
            idFaena = "000"
            MessageBox.Show(ex.ToString)
        End Try

        Console.ReadLine()

        Cursor.Current = Cursors.WaitCursor

        Try

            Dim myStreamReader As System.IO.StreamReader
            Dim line As String = ""
            ' The id file is read from a fixed absolute path, while every other file here is under
            ' Login.PDAruta. If it cannot be read, inei holds a fixed marker text, which is then
            ' sent as id.
            myStreamReader = New System.IO.StreamReader("\Archivos de programa\S_Moscafruta\config\tabref_idfaena.ini")

            ' The loop starts with "" so it runs at least once. At end of file ReadLine returns
            ' Nothing, and VB compares Nothing as equal to "", so that final value is not appended
            ' and the loop then stops. Blank lines are skipped the same way.
            While Not (line Is Nothing)
                line = myStreamReader.ReadLine()
                If line <> "" Then
                    inei = inei & line & vbCrLf
                End If
            End While

        Catch ex As Exception
            inei = "xxxxxxxxxxxxxerrorxxxxxxxxxxxxxx"
        End Try

        Try

            Dim prodline As String = ""
            Dim produ As String = ""

            Dim myStreamReader6 As System.IO.StreamReader
            ' Despite the variable names, produ collects tab_predios.ini and prede collects
            ' tab_productores.ini. The payload places each under its matching header.
            myStreamReader6 = New System.IO.StreamReader(Login.PDAruta & "config\tab_predios.ini")
            While Not (prodline Is Nothing)
                prodline = myStreamReader6.ReadLine()
                If prodline <> "" Then
                    ' Only lines ending in "[1]" are kept, which is the same PDA=1 selection the
                    ' database uploads make for producers, predios and animals.
                    If prodline.EndsWith("[1]") Then
                        produ = produ & prodline & vbCrLf
                    End If
                End If
            End While
            produ = produ.Replace("<S", "")
            produ = produ.Replace("<", " ")

            Dim predline As String = ""
            Dim prede As String = ""
            Dim myStreamReader7 As System.IO.StreamReader
            myStreamReader7 = New System.IO.StreamReader(Login.PDAruta & "config\tab_productores.ini")
            While Not (predline Is Nothing)
                predline = myStreamReader7.ReadLine()
                If predline <> "" Then
                    If predline.EndsWith("[1]") Then
                        prede = prede & predline & vbCrLf
                    End If
                End If
            End While
            prede = prede.Replace("<S", "")
            prede = prede.Replace("<", " ")

            Dim prod1line As String = ""
            Dim prod1 As String = ""
            Dim myStreamReader23 As System.IO.StreamReader
            myStreamReader23 = New System.IO.StreamReader(Login.PDAruta & "config\tab_trazabilidad.ini")
            While Not (prod1line Is Nothing)
                prod1line = myStreamReader23.ReadLine()
                If prod1line <> "" Then
                    If prod1line.EndsWith("[1]") Then
                        prod1 = prod1 & prod1line & vbCrLf
                    End If
                End If
            End While

            ' The remaining section files have no "[1]" filter, so every non-blank line is sent.
            Dim prodline3 As String = ""
            Dim OSS As String = ""
            Dim myStreamReader8 As System.IO.StreamReader
            myStreamReader8 = New System.IO.StreamReader(Login.PDAruta & "config\tab_ocurrencias.ini")
            While Not (prodline3 Is Nothing)
                prodline3 = myStreamReader8.ReadLine()
                If prodline3 <> "" Then
                    OSS = OSS & prodline3 & vbCrLf
                End If
            End While


            Dim predline4 As String = ""
            Dim esp As String = ""
            Dim myStreamReader9 As System.IO.StreamReader
            myStreamReader9 = New System.IO.StreamReader(Login.PDAruta & "config\tab_especieanimal.ini")
            While Not (predline4 Is Nothing)
                predline4 = myStreamReader9.ReadLine()
                If predline4 <> "" Then
                    esp = esp & predline4 & vbCrLf
                End If
            End While

            Dim prodline5 As String = ""
            Dim medic As String = ""
            Dim myStreamReader10 As System.IO.StreamReader
            myStreamReader10 = New System.IO.StreamReader(Login.PDAruta & "config\tab_medidasanitaria.ini")
            While Not (prodline5 Is Nothing)
                prodline5 = myStreamReader10.ReadLine()
                If prodline5 <> "" Then
                    medic = medic & prodline5 & vbCrLf
                End If
            End While

            Dim predline6 As String = ""
            Dim musta As String = ""
            Dim myStreamReader11 As System.IO.StreamReader
            myStreamReader11 = New System.IO.StreamReader(Login.PDAruta & "config\tab_muestras.ini")
            While Not (predline6 Is Nothing)
                predline6 = myStreamReader11.ReadLine()
                If predline6 <> "" Then
                    musta = musta & predline6 & vbCrLf
                End If
            End While

            Dim prodline7 As String = ""
            Dim vacun As String = ""
            Dim myStreamReader12 As System.IO.StreamReader
            myStreamReader12 = New System.IO.StreamReader(Login.PDAruta & "config\tab_vacunas.ini")
            While Not (prodline7 Is Nothing)
                prodline7 = myStreamReader12.ReadLine()
                If prodline7 <> "" Then
                    vacun = vacun & prodline7 & vbCrLf
                End If
            End While

            Dim predline8 As String = ""
            Dim rastre As String = ""
            Dim myStreamReader13 As System.IO.StreamReader
            myStreamReader13 = New System.IO.StreamReader(Login.PDAruta & "config\tab_rastreoepid.ini")
            While Not (predline8 Is Nothing)
                predline8 = myStreamReader13.ReadLine()
                If predline8 <> "" Then
                    rastre = rastre & predline8 & vbCrLf
                End If
            End While

            Dim prodline9 As String = ""
            Dim vigiac As String = ""
            Dim myStreamReader14 As System.IO.StreamReader
            myStreamReader14 = New System.IO.StreamReader(Login.PDAruta & "config\tab_vigactiva.ini")
            While Not (prodline9 Is Nothing)
                prodline9 = myStreamReader14.ReadLine()
                If prodline9 <> "" Then
                    vigiac = vigiac & prodline9 & vbCrLf
                End If
            End While

            Dim predline10 As String = ""
            Dim vigiae As String = ""
            Dim myStreamReader15 As System.IO.StreamReader
            myStreamReader15 = New System.IO.StreamReader(Login.PDAruta & "config\tab_vigactiva_ea.ini")
            While Not (predline10 Is Nothing)
                predline10 = myStreamReader15.ReadLine()
                If predline10 <> "" Then
                    vigiae = vigiae & predline10 & vbCrLf
                End If
            End While

            Dim prodline11 As String = ""
            Dim vigiai As String = ""
            Dim myStreamReader16 As System.IO.StreamReader
            myStreamReader16 = New System.IO.StreamReader(Login.PDAruta & "config\tab_vigactiva_ic.ini")
            While Not (prodline11 Is Nothing)
                prodline11 = myStreamReader16.ReadLine()
                If prodline11 <> "" Then
                    vigiai = vigiai & prodline11 & vbCrLf
                End If
            End While


            Dim myStreamReader2 As System.IO.StreamReader

            Dim linea2 As String = ""
            ' Only the first line of tabref_sede.ini matters. The sede code is the three
            ' characters after its first character.
            myStreamReader2 = New System.IO.StreamReader(Login.PDAruta & "config\tabref_sede.ini")

            linea2 = myStreamReader2.ReadLine()

            If linea2 <> "" Then
                ' Example: "[001]..." gives "001". A first line of fewer than four characters
                ' makes Substring throw, and the catch then cancels the post through valor. A
                ' missing line leaves sede empty, and the length check turns that into "000".
                sede = linea2.Substring(1, 3)
            End If

            If sede.Length() <> 3 Then
                sede = "000"
            End If

            prod1 = prod1.Replace("<S", "")
            prod1 = prod1.Replace("<", " ")

            myStreamReader6.Close()
            myStreamReader7.Close()
            myStreamReader23.Close()

            ' The section order is the same as in Button2_Click. Here, though, each section holds
            ' the raw file lines with their CRLFs.
            ini = "<tab_productores]" & vbCrLf & prede & "<tab_predios]" & vbCrLf & produ & "<tab_trazabilidad]" & vbCrLf & prod1 & "<tab_ocurrencias]" & vbCrLf & OSS & "<tab_especieanimal]" & vbCrLf & esp & "<tab_medidasanitaria]" & vbCrLf & medic & "<tab_muestras]" & vbCrLf & musta & "<tab_vacunas]" & vbCrLf & vacun & "<tab_rastreoepid]" & vbCrLf & rastre & "<tab_vigactiva]" & vbCrLf & vigiac & "<tab_vigactiva_ea]" & vbCrLf & vigiae & "<tab_vigactiva_ic]" & vbCrLf & vigiai

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            valor = False
        End Try

        If valor = True Then
            Try
                ' url is not read in this handler, so it holds whatever a handler that ran earlier
                ' read from AppSettings. On a fresh form it is empty.
                Dim path As String = url & "carga.jsp"
                Dim requ As System.Net.HttpWebRequest
                Dim respq As System.Net.HttpWebResponse
                requ = CType(WebRequest.Create(path), HttpWebRequest)
                Dim myWriter As StreamWriter
                Dim parameters As String
                requ.Method = "POST"
                requ.Accept = "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*"
                requ.ContentType = "application/x-www-form-urlencoded"
                requ.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
                requ.ContentLength = ini.Length + 60
                ' lugar is the combo-box prefix, sede comes from tabref_sede.ini and id from
                ' tabref_idfaena.ini.
                parameters = "ini=" & ini & "&lugar=" & idFaena & "&sede=" & sede & "&id=" & inei.Trim
                myWriter = New StreamWriter(requ.GetRequestStream(), System.Text.Encoding.ASCII)
                myWriter.Write(parameters)
                myWriter.Close()
                respq = CType(requ.GetResponse(), HttpWebResponse)
                Dim reader As StreamReader = New StreamReader(respq.GetResponseStream(), System.Text.Encoding.Default)
                resp = reader.ReadToEnd()
                reader.Close()
                respq.Close()
                respuesta = resp.Replace("|", vbCrLf)
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error de conección..." & vbCrLf & "Asegurese que el dispositivo este conectado a internet y que la direccion web sea la correcta.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                MessageBox.Show(ex.ToString)
                Cursor.Current = Cursors.Default

            End Try
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' The DialogResult is compared through its name, so only OK closes the form. Cancel, the
    ''' default button, keeps it open.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If "OK" = MessageBox.Show("¿Desea Cerrar el formulario?", "Cerrar", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2).ToString Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Posts the non-blank lines of PROD_U.txt to up.jsp as a single ini field. Like Button1_Click,
    ''' it relies on url having been set by an earlier handler.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim hoy As DateTime = DateTime.Now
        Dim fact As String = hoy.ToString("dd/MM/yy")


        Dim sede As String = ""
        respuesta = ""
        Dim valor As Boolean = True
        Dim ini As String = ""
        Dim resp As String = ""
        Dim idFaena As String = ""
        Dim inei As String = ""

        Try
            idFaena = Login.ComboBoxSede.Text.Substring(0, 3)
        Catch ex As Exception
            idFaena = "000"
            MessageBox.Show(ex.ToString)
        End Try

        Console.ReadLine()

        Cursor.Current = Cursors.WaitCursor

        Try

            Dim myStreamReader1 As System.IO.StreamReader
            Dim line As String = ""
            Dim line1 As String = ""
            myStreamReader1 = New System.IO.StreamReader(Login.PDAruta & "config\PROD_U.txt")

            While Not (line Is Nothing)
                line = myStreamReader1.ReadLine()
                If line <> "" Then
                    ' Every kept line is followed by " ]". For example, the lines "a" and "b"
                    ' become "a ]b ]".
                    line1 = line1 & line & " ]"
                End If
            End While

            ini = line1
           
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            valor = False
        End Try

        If valor = True Then
            Try
                Dim path As String = url & "up.jsp"
                Dim requ As System.Net.HttpWebRequest
                Dim respq As System.Net.HttpWebResponse
                requ = CType(WebRequest.Create(path), HttpWebRequest)
                requ.Method = "POST"
                requ.Accept = "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*"
                requ.ContentType = "application/x-www-form-urlencoded"
                requ.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
                ' The 4 extra characters are the "ini=" prefix, so the declared length equals the
                ' ASCII bytes written.
                requ.ContentLength = ini.Length + 4
                Dim myWriter As StreamWriter
                Dim parameters As String
                parameters = "ini=" & ini
                myWriter = New StreamWriter(requ.GetRequestStream(), System.Text.Encoding.ASCII)
                myWriter.Write(parameters)
                myWriter.Close()
                respq = CType(requ.GetResponse(), HttpWebResponse)
                Dim reader As StreamReader = New StreamReader(respq.GetResponseStream(), System.Text.Encoding.Default)
                resp = reader.ReadToEnd()
                reader.Close()
                respq.Close()
                respuesta = resp.Replace("|", vbCrLf)
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error de conección..." & vbCrLf & "Asegurese que el dispositivo este conectado a internet y que la direccion web sea la correcta.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                MessageBox.Show(ex.ToString)
                Cursor.Current = Cursors.Default
            End Try
        End If

        Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Returns to the Login form and hides this one without closing it, so its state, including
    ''' respuesta, survives.
    ''' </summary>
    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Login.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Handles PictureBox1.Click. It asks versionpda.jsp for the current version, and a reply
    ''' enables the upload and download controls and hides PictureBox1. On failure it disables them
    ''' and shows the picture again, so the user can retry by tapping it. If the server version is
    ''' newer than Login.LabelVersion, it starts the updater from the assembly folder and hides this
    ''' form.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim hayactualizacion As Boolean = False

        respuesta = ""
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim path As String = System.Configuration.ConfigurationManager.AppSettings("ServidorPDA") & "versionpda.jsp?m=SAnimal"
            Dim requ As System.Net.HttpWebRequest
            Dim respq As System.Net.HttpWebResponse
            Dim ress As String = ""
            requ = CType(WebRequest.Create(path), HttpWebRequest)
            respq = CType(requ.GetResponse(), HttpWebResponse)
            Dim reader As StreamReader = New StreamReader(respq.GetResponseStream(), System.Text.Encoding.Default)
            ress = reader.ReadToEnd()
            reader.Close()
            respq.Close()
            respuesta = "Conección Establecida..."
            ' Button2 and Button4 are enabled only after the server has answered.
            Button2.Enabled = True
            Button4.Enabled = True
            TextBox1.Enabled = True
            PictureBox1.Visible = False

            Dim cadena() As String = ress.Split("|")

            ' The versions are compared as numbers through Val on the first '|' field. Example:
            ' label "1.4" and reply "1.5|..." gives 1.4 < 1.5, so an update runs. Because the
            ' values are numbers, "1.10" reads as 1.1 and counts as older than "1.9".
            If Val(Login.LabelVersion.Text) < Val(cadena(0)) Then
                hayactualizacion = True
            End If


        Catch ex As Exception
            respuesta = ""
            
            ' Any failure, including an unreachable server, returns the form to the state where
            ' only PictureBox1 can be used.
            Button2.Enabled = False
            Button4.Enabled = False
            TextBox1.Enabled = False
            PictureBox1.Visible = True

            MessageBox.Show("Error de conección..." & vbCrLf & "Asegurese que el dispositivo este conectado a internet y que la direccion web sea la correcta.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            MessageBox.Show(ex.ToString)
        End Try
        Cursor.Current = Cursors.Default

        If hayactualizacion Then

            'actualizar
            Dim startupInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo
            ' DLLPath(True) returns the assembly folder with a trailing '\'. Any "file:" prefix
            ' left from the CodeBase text is removed before the executable name is appended.
            startupInfo.FileName = DLLPath(True).Replace("file:", "") + "Actualizador.exe"
            startupInfo.Arguments = "SAnimal"
            System.Diagnostics.Process.Start(startupInfo)

            Me.Hide()
            Login.Show()

            Dim thisProc As System.Diagnostics.Process
            thisProc = System.Diagnostics.Process.GetCurrentProcess
            ' The updater is started first, then this process asks its main window to close.
            thisProc.CloseMainWindow()

        End If

    End Sub
    ''' <summary>
    ''' Gets the folder of the running assembly from its CodeBase. GetDirectoryName drops the file
    ''' name, and backSlash adds '\' so a file name can be appended directly.
    ''' </summary>
    Public Function DLLPath(Optional ByVal backSlash As Boolean = False) As String
        Dim path As String = System.IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
        If backSlash Then path += "\"
        Return path
    End Function
    ''' <summary>
    ''' Purges device-created rows. After the user types the confirmation word, PDA=1 rows are
    ''' deleted from the same twelve tables Button2_Click reads. Downloaded PDA=2 rows stay.
    ''' </summary>
    Private Sub Btn_limpiarPDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_limpiarPDA.Click
        Dim confirmacion As String
        confirmacion = InputBox("LOS REGISTROS NUEVOS SE BORRARAN PERMANENTEMENTE" & vbCrLf & "Para eliminar los registros NUEVOS escriba 'borrar' y presione 'Aceptar'", "Limpiar PDA")

        ' Only the exact text "borrar" deletes. Any other input, including Cancel, shows the
        ' no-change message.
        If confirmacion = "borrar" Then
            Cursor.Current = Cursors.WaitCursor

            Try
                connection.ConnectionString = Login.PDAConeccion
                Dim myCommand As SqlCeCommand = connection.CreateCommand

                ' The deletes run one after another on one open connection with no transaction. If
                ' one fails, the tables before it have already lost their PDA=1 rows.
                connection.Open()

                myCommand.CommandText = "DELETE FROM PRODUCTORES_PADRON WHERE PDA=1"
                myCommand.ExecuteNonQuery()

                myCommand.CommandText = "DELETE FROM PREDIOS_PADRON WHERE PDA=1"
                myCommand.ExecuteNonQuery()

                myCommand.CommandText = "DELETE FROM ANIMALES_PADRON WHERE PDA=1"
                myCommand.ExecuteNonQuery()


                myCommand.CommandText = "DELETE FROM NOTIFICACIONES_REGISTROS WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM NOTIFICACIONES_ACCIONES WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM NOTIFICACIONES_TOMA_MUESTRAS WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM NOTIFICACIONES_CALENDARIO_SANI WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM NOTIFICACIONES_SIGNOS WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM NOTIFICACIONES_SIGNOS WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM NOTIFICACIONES_ANIMALES WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM VIGILANCIA_ACTIVA WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM VIGILANCIA_ACTIVA_MUESTRAS WHERE PDA='1'"
                myCommand.ExecuteNonQuery()
                myCommand.CommandText = "DELETE FROM VIGILANCIA_ACTIVA_PRUEBAS WHERE PDA='1'"
                myCommand.ExecuteNonQuery()

                connection.Close()
                MessageBox.Show("borrado...")
            Catch ex As Exception
                Try
                    connection.Close()
                Catch ex1 As Exception
                End Try
                MessageBox.Show("ERROR AL ELIMINAR LOS REGISTROS")
            End Try

        Else
            MessageBox.Show("NO se eliminaron registros...")
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Uploads per producer instead of all at once. It finds the distinct producers that have a
    ''' predio and an animal with PDA=1 locally. For each one it builds a payload with only the
    ''' producer, predio and animal sections, posts it to sacargar.jsp and appends the reply. A
    ''' producer with no PDA=1 animal is never sent.
    ''' </summary>
    Private Sub ButtonEnviar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnviar2.Click

        ' The purge and backup buttons are hidden while sending, and shown again when the loop
        ' ends.
        Btn_limpiarPDA.Visible = False
        ButtonGuardarDatos.Visible = False
        ProgressBarEnviar.Visible = True

        respuesta = ""

        url = System.Configuration.ConfigurationManager.AppSettings("ServidorPDA")

        'conectar a sd
        connection.ConnectionString = Login.PDAConeccion

        'declarando
        Dim cantReg As Integer

        'conectar
        Dim dats As New DataSet

        command.Connection = connection
        adapter.SelectCommand = command
        Dim hoy As DateTime = DateTime.Now
        Dim fact As String = hoy.ToString("dd/MM/yy")


        Dim sede As String = ""
        respuesta = ""
        Dim valor As Boolean = True
        Dim ini As String = ""
        Dim mensaje As String = ""
        Dim resp As String = ""
        Dim idFaena As String = ""


        Try
            idFaena = Login.ComboBoxSede.Text.Substring(0, 3)
            sede = Login.ComboBoxSede.Text.Substring(0, 3)
        Catch ex As Exception
            idFaena = "000"
            sede = "000"
            MessageBox.Show(ex.ToString)
        End Try

        Cursor.Current = Cursors.WaitCursor

        Dim UltiFecha As String = ""
        Dim UltiFaena1 As String = ""

        Try
            command.CommandText = "select ID_FAENA, CONVERT(NVARCHAR, FHECHA_UP, 103) from control1"
            dtset.Tables.Clear()
            adapter.Fill(dtset)
            UltiFaena1 = dtset.Tables(0).Rows(0).Item(0).ToString.Trim

            UltiFecha = dtset.Tables(0).Rows(0).Item(1).ToString.Trim
        Catch ex As Exception
            UltiFaena1 = "xxxxxxxxxxxxxerrorxxxxxxxxxxxxxx"
        End Try

        ' As in Button2_Click, the id field carries this fixed literal instead of the value read
        ' from control1.
        UltiFaena1 = "DESARRO_31_05_2013xxxxxxxxxxxxxx"

        command.CommandText = " "

        ' The three-way join keeps a producer only if it has a predio and an animal on that predio
        ' with PDA=1. DISTINCT removes repeats caused by several predios or animals.
        command.CommandText = command.CommandText & "SELECT DISTINCT PRO.CODI_PROD_PRO "
        command.CommandText = command.CommandText & "FROM "
        command.CommandText = command.CommandText & " PRODUCTORES_PADRON PRO, "
        command.CommandText = command.CommandText & " PREDIOS_PADRON PRE, "
        command.CommandText = command.CommandText & " ANIMALES_PADRON ANI "
        command.CommandText = command.CommandText & "WHERE "
        command.CommandText = command.CommandText & " PRO.CODI_PROD_PRO=PRE.CODI_PROD_PRO AND"
        command.CommandText = command.CommandText & " PRO.CODI_PROD_PRO=ANI.CODI_PROD_PRO AND"
        command.CommandText = command.CommandText & " PRE.CODI_PRED_PRE=ANI.CODI_PRED_PRE AND"
        command.CommandText = command.CommandText & " ANI.PDA = 1"

        ' The producer list goes into its own DataSet, so clearing dtset for the per-producer
        ' queries does not lose it.
        adapter.Fill(dats)

        ProgressBarEnviar.Minimum = 0
        ' Maximum is the number of producers. Value is set to the zero-based index after each one,
        ' so it ends at Count - 1.
        ProgressBarEnviar.Maximum = dats.Tables(0).Rows.Count

        For cantReg = 0 To dats.Tables(0).Rows.Count - 1
            valor = True
            Try

                ' Clearing first keeps only the current @codProd. The same parameter then serves
                ' all three queries of this producer.
                command.Parameters.Clear()
                command.Parameters.Add(New SqlCeParameter("@codProd", dats.Tables(0).Rows(cantReg).Item(0)))

                'PRODUCTORES
                command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CONVERT(NVARCHAR, FECH_MODI, 103)  + '][' +  TIPO_PERS_PRO + '][' + APEL_PATE_PRO + '][' + APEL_MATE_PRO + '][' + NOMB_PROD_PRO + '][' + NUME_DOCU_PRO + '][' + RAZO_SOCI_PRO + '][' + RUC_PROD_PRO + '][' + APEL_PATE_PRO + '][' + APEL_MATE_PRO + '][' + NOMB_PROD_PRO + '][' + NUME_DOCU_PRO + '][' + DIRE_PROD_PRO + '][' + TELF_PROD_PRO + '][' + EMAIL_PROD_PRO + '][' + EMAIL_PROD_ASE + '][' + CODI_SEDE_SED + '][' + CODI_DEPA_PRO + '][' + CODI_PROV_PRO + '][' + CODI_DIST_PRO + '][' + CONVERT(NVARCHAR, PDA) + ']' FROM PRODUCTORES_PADRON WHERE PDA=1 AND CODI_PROD_PRO=@codProd "
                dtset.Tables.Clear()
                adapter.Fill(dtset)
                Dim productor As String = ""
                For i = 0 To dtset.Tables(0).Rows.Count - 1
                    productor = productor + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
                Next

                'PREDIOS
                command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODI_PRED_PRE + '][' + NOMB_PRED_PRE + '][RURAL][' + CONVERT(NVARCHAR, AREA_PRED_PRE) + '][' + COND_PRED_PRE + '][' + CONVERT(NVARCHAR, LATI_PRE_PRE) + '][' + CONVERT(NVARCHAR, LONG_PRED_PRE) + '][][][' + CONVERT(NVARCHAR, ALTI_PRED_PRE) + '][18][' + CODI_DEPA_PRE + '][' + CODI_PROV_PRE + '][' + CODI_DIST_PRE + '][' + '][' + '][' + '][' + CODI_SEDE_SED + '][' + '][' + '][' + NOMB_PROP_PRE + '][' + APEL_PROP_PRE + '][' + NUME_DOCU_IDE + '][' + DIRE_PROP_PRE + '][' + CODI_DEPA_PRO + '][' + CODI_PROV_PRO + '][' + CODI_DIST_PRO + ']['+SINO_NOMB_PRE+']['+DIRECCION+'][' + CONVERT(NVARCHAR, PDA) + ']' FROM PREDIOS_PADRON WHERE PDA=1 AND CODI_PROD_PRO=@codProd "
                dtset.Tables.Clear()
                adapter.Fill(dtset)
                Dim PREDIOS As String = ""
                For i = 0 To dtset.Tables(0).Rows.Count - 1
                    PREDIOS = PREDIOS + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
                Next
                PREDIOS = PREDIOS.Replace("<S", "")
                PREDIOS = PREDIOS.Replace("<", " ")

                'trazabilidad
                command.CommandText = "SELECT '[' + CODI_PROD_PRO + '][' + CODIGO_PREDIO + '][' + CODI_ANIM_ANI + '][' + CODIGO_TECNICO + '][' + TIPO_IDEN_ANI + '][' + CARA_ANIM_ANI + '][' + COD_PADRE_ANI + '][' + COD_MADRE_ANI + '][' + CONVERT(NVARCHAR, FECH_NACI_ANI, 103) + '][' + CONVERT(NVARCHAR, FECH_MUER_ANI, 103) + '][' + ESPE_ANIM_ANI + '][' + RAZA_ANIM_RAZ + '][' + CATE_ANIM_CAT + '][' + FOTO_ANIMAL + '][' + MOTIVO_INGRESO + '][' + EDAD_ANO + '][' + EDAD_MES + '][' + EDAD_SEMANA + '][' + EDAD_DIA + '][' + CODI_PLCA_AVE + '][' + CONVERT(NVARCHAR, PDA) + ']' FROM ANIMALES_PADRON WHERE PDA=1 AND CODI_PROD_PRO=@codProd "
                dtset.Tables.Clear()
                adapter.Fill(dtset)
                Dim animales As String = ""
                For i = 0 To dtset.Tables(0).Rows.Count - 1
                    animales = animales + (dtset.Tables(0).Rows(i).Item(0)).ToString + vbCrLf
                Next

                animales = animales.Replace("<S", "")
                animales = animales.Replace("<", " ")

                ' The nine other sections are sent as headers followed by a space, so the payload
                ' keeps all twelve section names in their usual order.
                ini = "<tab_productores]" & vbCrLf & productor & "<tab_predios]" & vbCrLf & PREDIOS & "<tab_trazabilidad]" & vbCrLf & animales & "<tab_ocurrencias]" & vbCrLf & " <tab_especieanimal]" & vbCrLf & " <tab_medidasanitaria]" & vbCrLf & " <tab_muestras]" & vbCrLf & " <tab_vacunas]" & vbCrLf & " <tab_rastreoepid]" & vbCrLf & " <tab_vigactiva]" & vbCrLf & " <tab_vigactiva_ea]" & vbCrLf & " <tab_vigactiva_ic]" & vbCrLf & " "
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
                valor = False
            End Try

            If valor = True Then

                ' The same bracket rewriting and character replacement as the bulk upload, applied
                ' separately to each producer's payload.
                ini = ini.Replace("][", "}")
                ini = ini.Replace("[", "}")

                ini = ini.Replace(vbCrLf, "")
                ini = ini.Replace(vbCrLf, "")

                ini = ini.Replace("\", " ")
                ini = ini.Replace("&", " Y ")
                ini = ini.Replace("?", " ")
                ini = ini.Replace("'", " ")
                ini = ini.Replace("º", " ")
                Try
                    Dim path As String = url + "sacargar.jsp"
                    Dim httpReq As HttpWebRequest
                    Dim httpResp As HttpWebResponse
                    httpReq = CType(WebRequest.Create(path), HttpWebRequest)
                    httpReq.Timeout = 50000000
                    Dim PARAMET As String
                    httpReq.Method = "POST"
                    httpReq.Accept = "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*"
                    httpReq.ContentType = "application/x-www-form-urlencoded"
                    httpReq.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"

                    PARAMET = "ini=" & ini & "&sede=" & sede & "&id=" & UltiFaena1.Trim & "&fe=" & UltiFecha.Trim
                    httpReq.ContentLength = PARAMET.Length

                    Dim myWriter As New StreamWriter(httpReq.GetRequestStream(), System.Text.Encoding.ASCII)
                    myWriter.Write(PARAMET)
                    myWriter.Close()

                    httpResp = CType(httpReq.GetResponse(), HttpWebResponse)

                    Dim reader As New StreamReader(httpResp.GetResponseStream(), System.Text.Encoding.Default)
                    resp = reader.ReadToEnd()
                    reader.Close()

                    httpResp.Close()

                    ' Replies are appended rather than assigned, so respuesta ends up holding one
                    ' reply per producer.
                    respuesta = respuesta + resp.Replace("|", vbCrLf)
                    Cursor.Current = Cursors.Default
                Catch ex As Exception
                    MessageBox.Show("Error 008", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    respuesta = respuesta + "Error 008" + vbCrLf + ex.ToString
                    Cursor.Current = Cursors.Default
                End Try

            End If

            ' The bar advances even when a producer's queries or post failed, so it counts
            ' attempts, not successes.
            ProgressBarEnviar.Value = cantReg

        Next

        ' The shared command keeps its parameters, so @codProd is removed here before other
        ' handlers reuse the command.
        command.Parameters.Clear()

        Cursor.Current = Cursors.Default

        Btn_limpiarPDA.Visible = True
        ButtonGuardarDatos.Visible = True
        ProgressBarEnviar.Visible = False

        guardarLog()

    End Sub

    ''' <summary>
    ''' Writes a CSV backup of every joined producer-predio-animal row with ANI.PDA=1 to the storage
    ''' card. It builds a header of column names and one line per row, each value followed by a
    ''' comma, including the last. Any failure shows "ERROR 007" and nothing is saved.
    ''' </summary>
    Private Sub ButtonGuardarDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGuardarDatos.Click


        Try
            connection.ConnectionString = Login.PDAConeccion
            command.Connection = connection
            adapter.SelectCommand = command
            Dim sqlP As New StringBuilder("")
            Dim archivo As New StringBuilder("")
            Dim archivoNom As String
            Dim archivoCont As String
            Dim streamP As StreamWriter

            Cursor.Current = Cursors.WaitCursor

            '***********PRODUCTORES****************************

            sqlP.Append("	SELECT 		")


            ' Each column is aliased with a PRO_, PRE_ or ANI_ prefix, and those aliases become
            ' the CSV header through Columns(ii).Caption.
            sqlP.Append("		PRO.CODI_PROD_PRO  PRO_CODI_PROD_PRO, 	")
            sqlP.Append("		PRO.CODI_SEDE_SED  PRO_CODI_SEDE_SED, 	")
            sqlP.Append("		PRO.CODI_DEPA_PRO  PRO_CODI_DEPA_PRO, 	")
            sqlP.Append("		PRO.CODI_PROV_PRO  PRO_CODI_PROV_PRO, 	")
            sqlP.Append("		PRO.CODI_DIST_PRO  PRO_CODI_DIST_PRO, 	")
            sqlP.Append("		PRO.TIPO_PERS_PRO  PRO_TIPO_PERS_PRO, 	")
            sqlP.Append("		PRO.RAZO_SOCI_PRO  PRO_RAZO_SOCI_PRO, 	")
            sqlP.Append("		PRO.APEL_PATE_PRO  PRO_APEL_PATE_PRO, 	")
            sqlP.Append("		PRO.APEL_MATE_PRO  PRO_APEL_MATE_PRO, 	")
            sqlP.Append("		PRO.NOMB_PROD_PRO  PRO_NOMB_PROD_PRO, 	")
            sqlP.Append("		PRO.DIRE_PROD_PRO  PRO_DIRE_PROD_PRO, 	")
            sqlP.Append("		PRO.REFE_PROD_PRO  PRO_REFE_PROD_PRO, 	")
            sqlP.Append("		PRO.LATI_PROD_PRO  PRO_LATI_PROD_PRO, 	")
            sqlP.Append("		PRO.LONG_PROD_PRO  PRO_LONG_PROD_PRO, 	")
            sqlP.Append("		PRO.ALTI_PROD_PRO  PRO_ALTI_PROD_PRO, 	")
            sqlP.Append("		PRO.NUME_ZONA_HOR  PRO_NUME_ZONA_HOR, 	")
            sqlP.Append("		PRO.TIPO_DOCU_PRO  PRO_TIPO_DOCU_PRO, 	")
            sqlP.Append("		PRO.NUME_DOCU_PRO  PRO_NUME_DOCU_PRO, 	")
            sqlP.Append("		PRO.RUC_PROD_PRO  PRO_RUC_PROD_PRO, 	")
            sqlP.Append("		PRO.TELF_PROD_PRO  PRO_TELF_PROD_PRO, 	")
            sqlP.Append("		PRO.EMAIL_PROD_PRO  PRO_EMAIL_PROD_PRO, 	")
            sqlP.Append("		PRO.EMAIL_PROD_ASE  PRO_EMAIL_PROD_ASE, 	")
            ' Dates are written as style 103 plus style 108, giving "dd/mm/yyyy hh:mi:ss" text in
            ' the file.
            sqlP.Append("		CONVERT(NVARCHAR, PRO.FECH_MODI, 103)+' '+CONVERT(NVARCHAR, PRO.FECH_MODI, 108)  PRO_FECH_MODI, 	")
            sqlP.Append("		PRO.CODI_EMPL_PER  PRO_CODI_EMPL_PER, 	")
            sqlP.Append("		PRO.PDA  PRO_PDA, 	")
            sqlP.Append("			")


            sqlP.Append("		PRE.CODI_PROD_PRO  PRE_CODI_PROD_PRO, 	")
            sqlP.Append("		PRE.CODI_PRED_PRE  PRE_CODI_PRED_PRE, 	")
            sqlP.Append("		PRE.UNID_CATA_PRE  PRE_UNID_CATA_PRE, 	")
            sqlP.Append("		PRE.CODI_SEDE_SED  PRE_CODI_SEDE_SED, 	")
            sqlP.Append("		PRE.EMPL_RESP_REG  PRE_EMPL_RESP_REG, 	")
            sqlP.Append("		PRE.NOMB_PRED_PRE  PRE_NOMB_PRED_PRE, 	")
            sqlP.Append("		PRE.AREA_PRED_PRE  PRE_AREA_PRED_PRE, 	")
            sqlP.Append("		PRE.REFE_PRED_PRE  PRE_REFE_PRED_PRE, 	")
            sqlP.Append("		PRE.CODI_DEPA_PRE  PRE_CODI_DEPA_PRE, 	")
            sqlP.Append("		PRE.CODI_PROV_PRE  PRE_CODI_PROV_PRE, 	")
            sqlP.Append("		PRE.CODI_DIST_PRE  PRE_CODI_DIST_PRE, 	")
            sqlP.Append("		PRE.LOCA_PRED_PRE  PRE_LOCA_PRED_PRE, 	")
            sqlP.Append("		PRE.LATI_PRE_PRE  PRE_LATI_PRE_PRE, 	")
            sqlP.Append("		PRE.LONG_PRED_PRE  PRE_LONG_PRED_PRE, 	")
            sqlP.Append("		PRE.ALTI_PRED_PRE  PRE_ALTI_PRED_PRE, 	")
            sqlP.Append("		PRE.APEL_PROP_PRE  PRE_APEL_PROP_PRE, 	")
            sqlP.Append("		PRE.NOMB_PROP_PRE  PRE_NOMB_PROP_PRE, 	")
            sqlP.Append("		PRE.TIPO_DOCU_PRO  PRE_TIPO_DOCU_PRO, 	")
            sqlP.Append("		PRE.NUME_DOCU_IDE  PRE_NUME_DOCU_IDE, 	")
            sqlP.Append("		PRE.DIRE_PROP_PRE  PRE_DIRE_PROP_PRE, 	")
            sqlP.Append("		PRE.CODI_DEPA_PRO  PRE_CODI_DEPA_PRO, 	")
            sqlP.Append("		PRE.CODI_PROV_PRO  PRE_CODI_PROV_PRO, 	")
            sqlP.Append("		PRE.CODI_DIST_PRO  PRE_CODI_DIST_PRO, 	")
            sqlP.Append("		PRE.REFE_PROP_PRE  PRE_REFE_PROP_PRE, 	")
            sqlP.Append("		PRE.RUC_PROP_PRE  PRE_RUC_PROP_PRE, 	")
            sqlP.Append("		PRE.TELE_PROP_PRE  PRE_TELE_PROP_PRE, 	")
            sqlP.Append("		PRE.SINO_NOMB_PRE  PRE_SINO_NOMB_PRE, 	")
            sqlP.Append("		PRE.NUME_ZONA_HOR  PRE_NUME_ZONA_HOR, 	")
            sqlP.Append("		PRE.RUC_PRED_PRE  PRE_RUC_PRED_PRE, 	")
            sqlP.Append("		PRE.COND_PRED_PRE  PRE_COND_PRED_PRE, 	")
            sqlP.Append("		PRE.USER_CREA  PRE_USER_CREA, 	")
            sqlP.Append("		CONVERT(NVARCHAR, PRE.FECH_CREA, 103)+' '+CONVERT(NVARCHAR, PRE.FECH_CREA, 108)  PRE_FECH_CREA, 	")
            sqlP.Append("		PRE.USER_MODI  PRE_USER_MODI, 	")
            sqlP.Append("		CONVERT(NVARCHAR, PRE.FECH_MODI, 103)+' '+CONVERT(NVARCHAR, PRE.FECH_MODI, 108)  PRE_FECH_MODI, 	")
            sqlP.Append("		PRE.PDA  PRE_PDA, 	")
            sqlP.Append("		PRE.DIRECCION  PRE_DIRECCION, 	")
            sqlP.Append("			")

            sqlP.Append("		ANI.CODI_ANIM_ANI  ANI_CODI_ANIM_ANI, 	")
            sqlP.Append("		ANI.NOMB_ANIM_ANI  ANI_NOMB_ANIM_ANI, 	")
            sqlP.Append("		ANI.CODI_SEDE_SED  ANI_CODI_SEDE_SED, 	")
            sqlP.Append("		ANI.EMPL_RESP_PER  ANI_EMPL_RESP_PER, 	")
            sqlP.Append("		ANI.TIPO_IDEN_ANI  ANI_TIPO_IDEN_ANI, 	")
            sqlP.Append("		ANI.IDEN_ANIM_ANI  ANI_IDEN_ANIM_ANI, 	")
            sqlP.Append("		ANI.CARA_ANIM_ANI  ANI_CARA_ANIM_ANI, 	")
            sqlP.Append("		CONVERT(NVARCHAR, ANI.FECH_NACI_ANI, 103)+' '+CONVERT(NVARCHAR, ANI.FECH_NACI_ANI, 108)  ANI_FECH_NACI_ANI, 	")
            sqlP.Append("		CONVERT(NVARCHAR, ANI.FECH_MUER_ANI, 103)+' '+CONVERT(NVARCHAR, ANI.FECH_MUER_ANI, 108)  ANI_FECH_MUER_ANI, 	")
            sqlP.Append("		ANI.ESPE_ANIM_ANI  ANI_ESPE_ANIM_ANI, 	")
            sqlP.Append("		ANI.RAZA_ANIM_RAZ  ANI_RAZA_ANIM_RAZ, 	")
            sqlP.Append("		ANI.CATE_ANIM_CAT  ANI_CATE_ANIM_CAT, 	")
            sqlP.Append("		ANI.CODI_DEPA_DPT  ANI_CODI_DEPA_DPT, 	")
            sqlP.Append("		ANI.CODI_PROV_TPR  ANI_CODI_PROV_TPR, 	")
            sqlP.Append("		ANI.CODI_DIST_TDI  ANI_CODI_DIST_TDI, 	")
            sqlP.Append("		ANI.CODI_PROD_PRO  ANI_CODI_PROD_PRO, 	")
            sqlP.Append("		CONVERT(NVARCHAR, ANI.FECH_ULTI_MOD, 103)+' '+CONVERT(NVARCHAR, ANI.FECH_ULTI_MOD, 108)  ANI_FECH_ULTI_MOD, 	")
            sqlP.Append("		CONVERT(NVARCHAR, ANI.FECH_CREA, 103)+' '+CONVERT(NVARCHAR, ANI.FECH_CREA, 108)  ANI_FECH_CREA, 	")
            sqlP.Append("		CONVERT(NVARCHAR, ANI.FECH_MODI, 103)+' '+CONVERT(NVARCHAR, ANI.FECH_MODI, 108)  ANI_FECH_MODI, 	")
            sqlP.Append("		ANI.SEXO_ANIMAL  ANI_SEXO_ANIMAL, 	")
            sqlP.Append("		ANI.TIPO_EXPL_ANI  ANI_TIPO_EXPL_ANI, 	")
            sqlP.Append("		ANI.CODIGO_TECNICO  ANI_CODIGO_TECNICO, 	")
            sqlP.Append("		ANI.COD_PADRE_ANI  ANI_COD_PADRE_ANI, 	")
            sqlP.Append("		ANI.COD_MADRE_ANI  ANI_COD_MADRE_ANI, 	")
            sqlP.Append("		ANI.CODI_PRED_PRE  ANI_CODI_PRED_PRE, 	")
            sqlP.Append("		ANI.MOTIVO_INGRESO  ANI_MOTIVO_INGRESO, 	")
            sqlP.Append("		ANI.CODI_EMPL_PER  ANI_CODI_EMPL_PER, 	")
            sqlP.Append("		ANI.FG_DESTINO  ANI_FG_DESTINO, 	")
            sqlP.Append("		ANI.NUME_REGI_ARC  ANI_NUME_REGI_ARC, 	")
            sqlP.Append("		ANI.CODIGO_TECNICO_PADRE  ANI_CODIGO_TECNICO_PADRE, 	")
            sqlP.Append("		ANI.CODIGO_TECNICO_MADRE  ANI_CODIGO_TECNICO_MADRE, 	")
            sqlP.Append("		ANI.SEXO  ANI_SEXO, 	")
            sqlP.Append("		ANI.CODIGO_PREDIO  ANI_CODIGO_PREDIO, 	")
            sqlP.Append("		ANI.EDAD_ANO  ANI_EDAD_ANO, 	")
            sqlP.Append("		ANI.EDAD_MES  ANI_EDAD_MES, 	")
            sqlP.Append("		ANI.EDAD_SEMANA  ANI_EDAD_SEMANA, 	")
            sqlP.Append("		ANI.EDAD_DIA  ANI_EDAD_DIA, 	")
            sqlP.Append("		CONVERT(NVARCHAR, ANI.FECHA_PLACA_AVE1, 103)+' '+CONVERT(NVARCHAR, ANI.FECHA_PLACA_AVE1, 108)  ANI_FECHA_PLACA_AVE1, 	")
            sqlP.Append("		ANI.PDA  ANI_PDA, 	")
            sqlP.Append("		ANI.FOTO_ANIMAL  ANI_FOTO_ANIMAL, 	")
            sqlP.Append("		ANI.CODI_PLCA_AVE ANI_CODI_PLCA_AVE 	")
            sqlP.Append("	FROM 		")
            sqlP.Append("		PRODUCTORES_PADRON PRO, 	")
            sqlP.Append("		PREDIOS_PADRON PRE, 	")
            sqlP.Append("		ANIMALES_PADRON ANI 	")
            sqlP.Append("	WHERE		")
            sqlP.Append("		PRO.CODI_PROD_PRO=PRE.CODI_PROD_PRO AND	")
            sqlP.Append("		PRO.CODI_PROD_PRO=ANI.CODI_PROD_PRO AND	")
            sqlP.Append("		PRE.CODI_PRED_PRE=ANI.CODI_PRED_PRE AND	")
            ' Only the animal's PDA is tested, so a producer or predio downloaded with PDA=2 is
            ' still exported when one of its animals was created locally.
            sqlP.Append("		ANI.PDA=1 	")

            command.CommandText = sqlP.ToString
            

            'descargar datos
            dtset.Tables.Clear()
            adapter.Fill(dtset)


            'imprimir titulo del archivo
            For ii = 0 To dtset.Tables(0).Columns.Count - 1

                'imprime la cabezera de la tabla
                archivo.Append(dtset.Tables(0).Columns(ii).Caption + ",")

            Next

            ' The header line also ends with a comma before the CRLF, matching the data lines.
            archivo.Append(vbCrLf)

            Dim ind As Integer = 0
            'imprimir todos los datos
            For i = 0 To dtset.Tables(0).Rows.Count - 1

                For ii = 0 To dtset.Tables(0).Columns.Count - 1

                    ' Values are written with ToString, so a NULL becomes an empty field between
                    ' commas.
                    archivo.Append((dtset.Tables(0).Rows(i).Item(ii)).ToString + ",")

                Next
                archivo.Append(vbCrLf)

            Next

            Try
                ' Creating a folder that already exists does not throw. The Try only guards other
                ' failures, which are ignored, leaving the later StreamWriter to fail instead.
                System.IO.Directory.CreateDirectory("SD-MMC card\S_Animal\bk")
            Catch ex As Exception

            End Try

            ' The name combines the date with the seconds since midnight, rounded. Example: a run
            ' at 13:05:30 gives 46800 + 300 + 30 = 47130, so the name is bk_dd_MM_yy_47130.csv.
            archivoNom = "SD-MMC card\S_Animal\bk\bk_" & DateTime.Now.ToString("dd_MM_yy") & "_" & (Convert.ToInt32(DateTime.Now.TimeOfDay.TotalSeconds)).ToString & ".csv"
            archivoCont = archivo.ToString
            streamP = New StreamWriter(archivoNom)
            streamP.WriteLine(archivoCont)
            streamP.Close()
            MessageBox.Show("El archivo " + vbCrLf + archivoNom + vbCrLf + " se guardo correctamente...")
        Catch ex As Exception
            ' The exception is not shown. Only the code text tells the user the backup failed.
            MessageBox.Show("ERROR 007")
        End Try
        
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes respuesta to a timestamped text file. It runs outside any Try, so if the file cannot
    ''' be created the exception goes to the calling handler.
    ''' </summary>
    Sub guardarLog()
        Try
            ' This creates the bk folder under Login.PDAruta, while the file below is written to
            ' the fixed storage-card path.
            System.IO.Directory.CreateDirectory(Login.PDAruta & "bk")
        Catch ex As Exception
           
        End Try

        ' The name uses the same date and seconds-since-midnight pattern as the CSV backup. Two
        ' logs written within the same second share a name, and the second one replaces the first.
        Dim nomArchivo As String = "SD-MMC card\S_Animal\bk\log_" & DateTime.Now.ToString("dd_MM_yy") & "_" & (Convert.ToInt32(DateTime.Now.TimeOfDay.TotalSeconds)).ToString & ".txt"
        Dim streamP As New StreamWriter(nomArchivo)

        ' The whole accumulated respuesta is written, so the log holds exactly what TextBox1 would
        ' show for that run.
        streamP.WriteLine(respuesta)
        streamP.Close()

    End Sub

End Class
