Imports System.IO
Imports System.Net

Public Class TransaccionesPruebas
    Implements IDisposable

    ''' <summary>The central server's stand-in, at the address the program's App.config names.</summary>
    Private ReadOnly servidor As HttpListener = Global.Servidor.Iniciar(New Uri(System.Configuration.ConfigurationManager.AppSettings("ServidorPDA")).Port)

    ''' <summary>
    ''' xUnit builds a new TransaccionesPruebas for each test and disposes it afterwards. Each test
    ''' therefore gets its own listener from the field initializer, and closing it here frees the
    ''' port before the next test binds it again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        servidor.Close()
    End Sub

    ''' <summary>Logs in to Transacciones and checks the connection, as a user does first.</summary>
    Private Shared Sub Conectar()
        ' Entrar shows Login, picks the module and clicks its MenuItem1. Clicking PictureBox1 then
        ' tries the server: on success Button2, Button4 and TextBox1 are enabled and PictureBox1
        ' is hidden, and on failure a message box appears instead.
        Entrar("Transacciones")
        Clic(Formas.Transacciones, "PictureBox1")
    End Sub

    ''' <summary>
    ''' Loads every row of the table only to count them, with the table name joined into the SQL as
    ''' given.
    ''' </summary>
    Private Shared Function Contar(ByVal tabla As String) As Integer
        Return Consulta("SELECT * FROM " & tabla).Rows.Count
    End Function

    ''' <summary>
    ''' Preparar creates this folder under a fresh temporary Carpeta and makes Carpeta the current
    ''' directory. The logs and backups the program writes there belong only to the running test, so
    ''' a pattern such as log_*.txt is expected to match a single file.
    ''' </summary>
    Private Shared Function Archivos(ByVal patron As String) As String()
        Return Directory.GetFiles(Path.Combine(Carpeta, "SD-MMC card", "S_Animal", "bk"), patron)
    End Function

    <Fact>
    Public Sub La_conexion_habilita_Enviar_y_Descargar()
        Ejecutar(Sub()
                     Conectar()
                     Dim t As SAnimal.Transacciones = Formas.Transacciones
                     ' A successful connection shows no message box; Dialogos records every one
                     ' that the Responder timer answers.
                     Assert.Empty(Dialogos)
                     Assert.True(t.Button2.Enabled)
                     Assert.True(t.Button4.Enabled)
                     Assert.True(t.TextBox1.Enabled)
                     Assert.False(t.PictureBox1.Visible)
                     ' TextBox1 is read only after Esperar has pumped messages for 1.2 seconds, so
                     ' that text the form sets from its own timers has time to appear.
                     Esperar(1200)
                     Assert.Equal("Conección Establecida...", t.TextBox1.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Sin_servidor_la_conexion_muestra_el_error()
        Ejecutar(Sub()
                     ' Closing the listener before connecting leaves nothing at the configured
                     ' port, so the first recorded message box is the connection error.
                     servidor.Close()
                     Conectar()
                     Dim t As SAnimal.Transacciones = Formas.Transacciones
                     Assert.StartsWith("Error de conección..." & vbCrLf & "Asegurese", Dialogos(0))
                     Assert.False(t.Button2.Enabled)
                     Assert.False(t.Button4.Enabled)
                     Assert.False(t.TextBox1.Enabled)
                     Assert.True(t.PictureBox1.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Descargar_trae_los_registros_de_la_sede_cambiados_desde_la_ultima_descarga()
        ' With semilla:=False the database holds only the schema, so every row counted below came
        ' from this download.
        Ejecutar(Sub()
                     Conectar()
                     Dim t As SAnimal.Transacciones = Formas.Transacciones
                     Clic(t, "Button4")
                     ' Exactly one message box, the warning shown before downloading; an error
                     ' would have added a second entry.
                     Assert.Equal({"La descarga de datos puede tardar varios minutos si lleva mas de una semana sin ejecutarse..."}, Dialogos)
                     Assert.Equal({3, 4, 5}, {Contar("PRODUCTORES_PADRON"), Contar("PREDIOS_PADRON"), Contar("ANIMALES_PADRON")})
                     Assert.Equal({"0280000001", "0280000002", "0280000003"}, Consulta("SELECT CODI_PROD_PRO FROM PRODUCTORES_PADRON ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(f) f(0).ToString))
                     ' Every downloaded farm and animal carries PDA=2, unlike the PDA=1 rows the
                     ' other tests use, and keeps its producer code and birth date.
                     Assert.Equal(0, Consulta("SELECT * FROM PREDIOS_PADRON WHERE PDA<>2 OR CODI_PROD_PRO IS NULL").Rows.Count)
                     Assert.Equal(0, Consulta("SELECT * FROM ANIMALES_PADRON WHERE PDA<>2 OR FECH_NACI_ANI IS NULL").Rows.Count)
                     ' Only the date part is compared, because the stored value may carry a time.
                     Assert.Equal(Date.Today, CDate(Consulta("SELECT FHECHA_UP FROM CONTROL1").Rows(0)(0)).Date)
                     Assert.Equal({1, 1, 1}, {t.ProgressBarPro.Value, t.ProgressBarPre.Value, t.ProgressBarAni.Value})
                     Assert.Equal("0280000104", Consulta("SELECT CODI_PRED_PRE FROM ANIMALES_PADRON WHERE CODI_ANIM_ANI='0280001005'").Rows(0)(0))
                     Assert.Contains("* Tabla PRODUCTORES actualizada correctamente.", File.ReadAllText(Archivos("log_*.txt").Single))

                     ' A second download right after the first leaves the counts at 3, 4 and 5, so
                     ' nothing is added twice.
                     Clic(t, "Button4")
                     Assert.Equal({3, 4, 5}, {Contar("PRODUCTORES_PADRON"), Contar("PREDIOS_PADRON"), Contar("ANIMALES_PADRON")})
                 End Sub, semilla:=False)
    End Sub

    <Fact>
    Public Sub Descargar_sin_servidor_muestra_el_error()
        Ejecutar(Sub()
                     Conectar()
                     ' The listener closes after a successful connection, so the failure happens
                     ' during the download itself. Dialogos(1) is read because the warning comes
                     ' first, and the same error text opens the log.
                     servidor.Close()
                     Clic(Formas.Transacciones, "Button4")
                     Assert.Equal("Error 006", Dialogos(1))
                     Assert.StartsWith("Error 006", File.ReadAllText(Archivos("log_*.txt").Single))
                 End Sub, semilla:=False)
    End Sub

    <Fact>
    Public Sub Descargar_con_una_pagina_incompleta_muestra_el_error_y_no_la_pide_otra_vez()
        Ejecutar(Sub()
                     Conectar()
                     ' The configured listener is closed first so that this one can take the same
                     ' prefix.
                     servidor.Close()
                     Dim incompleto As New HttpListener
                     incompleto.Prefixes.Add(System.Configuration.ConfigurationManager.AppSettings("ServidorPDA"))
                     incompleto.Start()
                     ' Clic runs the download on the test thread, so the replies must come from
                     ' another thread. The first reply lists the three tables, the second ends
                     ' right after PRODUCTORES, and then the listener closes.
                     Dim hilo As New Threading.Thread(Sub()
                                                          For Each texto As String In {"OK|PRODUCTORES|[1]|PREDIOS|[0]|ANIMALES|[0]|", "OK|PRODUCTORES|"}
                                                              Dim contexto As HttpListenerContext = incompleto.GetContext()
                                                              Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(texto)
                                                              contexto.Response.ContentLength64 = bytes.Length
                                                              contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                                              contexto.Response.Close()
                                                          Next
                                                          incompleto.Close()
                                                      End Sub)
                     ' As a background thread it cannot keep the process alive if fewer requests
                     ' arrive, and Join waits at most ten seconds.
                     hilo.IsBackground = True
                     hilo.Start()
                     Clic(Formas.Transacciones, "Button4")
                     hilo.Join(10000)
                     ' Two messages, the warning and the exception text: a further request would
                     ' find the listener closed and add another message.
                     Assert.Equal(2, Dialogos.Count)
                     Assert.StartsWith("System.IndexOutOfRangeException", Dialogos(1))
                 End Sub, semilla:=False)
    End Sub

    <Fact>
    Public Sub Descargar_sin_sede_pide_una()
        Ejecutar(Sub()
                     Conectar()
                     ' Login is still the same default instance, so emptying its ComboBoxSede
                     ' leaves the download without a sede; the refusal is the second message and
                     ' no producer is stored.
                     Formas.Login.ComboBoxSede.Text = ""
                     Clic(Formas.Transacciones, "Button4")
                     Assert.Equal("Seleccione una Sede...", Dialogos(1))
                     Assert.Equal(0, Contar("PRODUCTORES_PADRON"))
                 End Sub, semilla:=False)
    End Sub

    <Fact>
    Public Sub Enviar_manda_lo_que_hicieron_las_pantallas_de_entrada()
        Ejecutar(Sub()
                     ' Data is entered through the screens themselves: a new farm, a form and a
                     ' sample in Vigilancia Activa, each screen then closed with its MenuItem2
                     ' back to Productores.
                     PrediosPruebas.AbrirPredios("Vigilancia Activa")
                     PrediosPruebas.NuevoPredio()
                     Clic(Formas.Predios, "ButtonModulo")
                     VigilanciaPruebas.NuevaFicha()
                     Formas.VigilanciaBase.DataGrid1.CurrentRowIndex = 1
                     VigilanciaPruebas.NuevaMuestra()
                     Formas.VamuestrasBase.MenuItem2.PerformClick()
                     Formas.VigilanciaBase.MenuItem2.PerformClick()
                     Formas.Predios.MenuItem2.PerformClick()
                     Formas.Productores.MenuItem2.PerformClick()

                     ' A second login, this time with Ocurrecias, reaches the other entry screens,
                     ' where a measure and a sample are added.
                     Entrar("Ocurrecias")
                     Clic(Formas.Productores, "Button1")
                     Clic(Formas.Predios, "ButtonModulo")
                     OcurrenciasPruebas.NuevaMedida()
                     Formas.BaseOms.MenuItem2.PerformClick()
                     OcurrenciasPruebas.NuevaMuestra()
                     Formas.BaseOm.MenuItem2.PerformClick()
                     Formas.OcurrenciasBase.MenuItem2.PerformClick()
                     Formas.Predios.MenuItem2.PerformClick()
                     Formas.Productores.MenuItem2.PerformClick()
                     Assert.Empty(Dialogos)

                     Conectar()
                     Clic(Formas.Transacciones, "Button2")
                     ' While sending, the only message box is the configured server address
                     ' followed by sacargar.jsp.
                     Assert.Equal({System.Configuration.ConfigurationManager.AppSettings("ServidorPDA") & "sacargar.jsp"}, Dialogos)
                     Dim respuesta As String = File.ReadAllText(Archivos("log_*.txt").Single)
                     ' The log reports one received record for each table the entry screens
                     ' filled, and zero for tab_trazabilidad since no animal was entered.
                     For Each tabla As String In {"predios", "medidasanitaria", "muestras", "vigactiva", "vigactiva_ea", "vigactiva_ic"}
                         Assert.Contains("tab_" & tabla & ": 1 registros recibidos", respuesta)
                     Next
                     Assert.Contains("tab_trazabilidad: 0 registros recibidos", respuesta)
                     ' The new farm's fields appear, separated by '}', in recibido.txt in the
                     ' datos folder beside the Servidor assembly.
                     Dim recibido As String = File.ReadAllText(Path.Combine(Path.GetDirectoryName(GetType(Global.Servidor).Assembly.Location), "datos", "recibido.txt"))
                     Assert.Contains("}0280000001}9000000001}FUNDO NUEVO}RURAL}", recibido)
                     Esperar(1200)
                     Assert.Contains("tab_vigactiva_ic: 1 registros recibidos", Formas.Transacciones.TextBox1.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Enviar_sin_fecha_de_la_ultima_descarga_tambien_manda()
        Ejecutar(Sub()
                     ' Removing the CONTROL1 row leaves no date of the last download; sending
                     ' still completes with a single message and reports zero farms.
                     Ejecuta("DELETE FROM CONTROL1")
                     Conectar()
                     Clic(Formas.Transacciones, "Button2")
                     Assert.Single(Dialogos)
                     Assert.Contains("tab_predios: 0 registros recibidos", File.ReadAllText(Archivos("log_*.txt").Single))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Limpiar_PDA_borra_los_registros_del_PDA_solo_con_la_palabra_borrar()
        Ejecutar(Sub()
                     Ejecuta("UPDATE PREDIOS_PADRON SET PDA=1 WHERE CODI_PRED_PRE='0280000102'")
                     Ejecuta("UPDATE VIGILANCIA_ACTIVA SET PDA=1")
                     Conectar()
                     ' Responder types the queued text into the InputBox and answers OK. InputBox
                     ' answers are not added to Dialogos, so only the refusal message is recorded.
                     Respuestas.Enqueue("no")
                     Clic(Formas.Transacciones, "Btn_limpiarPDA")
                     Assert.Equal({"NO se eliminaron registros..."}, Dialogos)
                     Assert.Equal(2, Contar("PREDIOS_PADRON"))

                     ' With borrar the PDA=1 farm and every vigilance row are deleted, while both
                     ' producers and the one animal stay.
                     Respuestas.Enqueue("borrar")
                     Clic(Formas.Transacciones, "Btn_limpiarPDA")
                     Assert.Equal("borrado...", Dialogos(1))
                     Assert.Equal({"0280000101"}, Consulta("SELECT CODI_PRED_PRE FROM PREDIOS_PADRON").Rows.Cast(Of DataRow).Select(Function(f) f(0).ToString))
                     Assert.Equal({0, 2, 1}, {Contar("VIGILANCIA_ACTIVA"), Contar("PRODUCTORES_PADRON"), Contar("ANIMALES_PADRON")})
                 End Sub)
    End Sub

    <Fact>
    Public Sub Guardar_Datos_respalda_los_animales_del_PDA()
        Ejecutar(Sub()
                     ' Marking every animal PDA=1 gives the backup one data row.
                     Ejecuta("UPDATE ANIMALES_PADRON SET PDA=1")
                     Conectar()
                     Clic(Formas.Transacciones, "ButtonGuardarDatos")
                     ' The backup is named bk_, then today's date as dd_MM_yy, then any suffix.
                     Dim respaldo As String = Archivos("bk_" & Date.Now.ToString("dd_MM_yy") & "_*.csv").Single
                     Assert.StartsWith("El archivo ", Dialogos(0))
                     ' Blank lines are dropped, leaving a header of prefixed column names and then
                     ' the one animal's row with its producer and animal codes.
                     Dim lineas() As String = File.ReadAllLines(respaldo).Where(Function(l) l <> "").ToArray
                     Assert.Equal(2, lineas.Length)
                     Assert.StartsWith("PRO_CODI_PROD_PRO,PRO_CODI_SEDE_SED,", lineas(0))
                     Assert.StartsWith("0280000001,028,", lineas(1))
                     Assert.Contains(",0280001001,", lineas(1))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Salir_vuelve_a_Login()
        Ejecutar(Sub()
                     Entrar("Transacciones")
                     ' MenuItem2 hides Transacciones and shows Login again.
                     Formas.Transacciones.MenuItem2.PerformClick()
                     Assert.True(Formas.Login.Visible)
                     Assert.False(Formas.Transacciones.Visible)
                 End Sub)
    End Sub
End Class
