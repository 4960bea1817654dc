' Stand-in del servidor central del PDA: responde las páginas /pda/ que usa el programa
' (versionpda.jsp, sadescargasSQL.jsp y sacargar.jsp) con los archivos de la carpeta datos.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Public Module Servidor

    ' Empieza a escuchar en http://127.0.0.1:<puerto>/pda/ y atiende en un hilo de fondo.
    Public Function Iniciar(ByVal puerto As Integer) As HttpListener
        Dim oyente As New HttpListener
        oyente.Prefixes.Add("http://127.0.0.1:" & puerto & "/pda/")
        oyente.Start()
        Dim hilo As New Threading.Thread(AddressOf Atender)
        hilo.IsBackground = True
        hilo.Start(oyente)
        Return oyente
    End Function

    Sub Main(ByVal args() As String)
        Dim puerto As Integer = 8089
        If args.Length > 0 Then puerto = CInt(args(0))
        Iniciar(puerto)
        Console.WriteLine("Servidor escuchando en http://127.0.0.1:" & puerto & "/pda/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ' Carpeta datos junto al ensamblado.
    Private Function CarpetaDatos() As String
        Return Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), "datos")
    End Function

    ' Bucle de peticiones: una a la vez, hasta que se detenga el oyente.
    Private Sub Atender(ByVal estado As Object)
        Dim oyente As HttpListener = CType(estado, HttpListener)
        While oyente.IsListening
            Dim contexto As HttpListenerContext
            Try
                contexto = oyente.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Responder(contexto)
            Catch ex As Exception
                Try
                    Escribir(contexto, 500, "ERROR|" & ex.Message & "|")
                Catch
                End Try
            End Try
        End While
    End Sub

    Private Sub Responder(ByVal contexto As HttpListenerContext)
        Dim pagina As String = contexto.Request.Url.AbsolutePath.ToLower
        Dim cuerpo As String = ""
        If contexto.Request.HasEntityBody Then
            Using lector As New StreamReader(contexto.Request.InputStream, Encoding.UTF8)
                cuerpo = lector.ReadToEnd
            End Using
        End If
        Select Case pagina
            Case "/pda/versionpda.jsp"
                Escribir(contexto, 200, Version(contexto.Request.QueryString("m")))
            Case "/pda/sadescargassql.jsp"
                Escribir(contexto, 200, Descargas(cuerpo))
            Case "/pda/sacargar.jsp"
                Escribir(contexto, 200, Cargar(cuerpo))
            Case Else
                Escribir(contexto, 404, "No encontrado")
        End Select
    End Sub

    Private Sub Escribir(ByVal contexto As HttpListenerContext, ByVal codigo As Integer, ByVal texto As String)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(texto)
        contexto.Response.StatusCode = codigo
        contexto.Response.ContentType = "text/plain; charset=utf-8"
        contexto.Response.ContentLength64 = bytes.Length
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.OutputStream.Close()
    End Sub

    ' a) La versión publicada del módulo, seguida de "|".
    Private Function Version(ByVal modulo As String) As String
        For Each linea As String In File.ReadAllLines(Path.Combine(CarpetaDatos, "version.txt"))
            Dim i As Integer = linea.IndexOf("=")
            If Not linea.StartsWith("#") AndAlso i > 0 AndAlso linea.Substring(0, i).Trim = modulo Then
                Return linea.Substring(i + 1).Trim & "|"
            End If
        Next
        Return "|"
    End Function

    ' Parte el cuerpo crudo en "&" y cada parte en su primer "=".
    Private Function Parametros(ByVal cuerpo As String) As Collections.Generic.Dictionary(Of String, String)
        Dim valores As New Collections.Generic.Dictionary(Of String, String)
        For Each parte As String In cuerpo.Split("&"c)
            Dim i As Integer = parte.IndexOf("=")
            If i > 0 Then valores(parte.Substring(0, i)) = parte.Substring(i + 1)
        Next
        Return valores
    End Function

    ' b) Las tres consultas del padrón: productores, predios y animales.
    Private Function Descargas(ByVal cuerpo As String) As String
        Dim valores = Parametros(cuerpo)
        Dim respuesta As String = "OK"
        For Each par() As String In New String()() {New String() {"PRODUCTORES", "SQLpro"}, New String() {"PREDIOS", "SQLpre"}, New String() {"ANIMALES", "SQLani"}}
            Dim seccion As String = ""
            If valores.ContainsKey(par(1)) Then seccion = Consultar(valores(par(1)))
            respuesta &= "|" & par(0) & "|" & seccion
        Next
        Return respuesta & "|"
    End Function

    ' Interpreta una consulta (forma COUNT o página con FILA) sobre el archivo de su tabla.
    Private Function Consultar(ByVal sql As String) As String
        Dim inicio As Integer = sql.IndexOf("(SELECT ") + 8
        If sql.Substring(inicio).StartsWith("DISTINCT ") Then inicio += 9
        Dim fin As Integer = sql.IndexOf(" FROM ", inicio)
        Dim lista As String = sql.Substring(inicio, fin - inicio)
        Dim tabla As String = sql.Substring(fin + 6).Trim.Split(" "c, ","c)(0)
        Dim archivo As String = ""
        Select Case tabla
            Case "PRODUCTORES_PADRON" : archivo = "productores.txt"
            Case "PREDIOS_PADRON" : archivo = "predios.txt"
            Case "ANIMALES_PADRON" : archivo = "animales.txt"
        End Select
        Dim sede As String = Regex.Match(sql, "CODI_SEDE_SED\s*=\s*'([^']*)'").Groups(1).Value
        Dim desde As Date = Fecha(Regex.Match(sql, "TO_DATE\s*\(\s*'([^']*)'").Groups(1).Value)

        ' Registros de la sede cambiados desde la fecha, en el orden del archivo.
        Dim columnas() As String = Nothing
        Dim registros As New Collections.Generic.List(Of String())
        For Each linea As String In File.ReadAllLines(Path.Combine(CarpetaDatos, archivo))
            If linea.Trim = "" OrElse linea.StartsWith("#") Then Continue For
            If columnas Is Nothing Then
                columnas = linea.Split(";"c)
                Continue For
            End If
            Dim campos() As String = linea.Split(";"c)
            If Valor(columnas, campos, "CODI_SEDE_SED") = sede AndAlso Fecha(Valor(columnas, campos, "FECH_MODI")) >= desde Then
                registros.Add(campos)
            End If
        Next

        If sql.TrimStart.ToUpper.StartsWith("SELECT COUNT(*)") Then
            Return "[" & registros.Count & "]"
        End If

        ' Ventana FILA>a AND FILA<=b.
        Dim ventana As Match = Regex.Match(sql, "FILA\s*>\s*(\d+)\s+AND\s+FILA\s*<=\s*(\d+)")
        Dim desdeFila As Integer = CInt(ventana.Groups(1).Value)
        Dim hastaFila As Integer = CInt(ventana.Groups(2).Value)
        Dim elementos = PartirLista(lista)
        Dim filas As New Collections.Generic.List(Of String)
        For fila As Integer = desdeFila + 1 To Math.Min(hastaFila, registros.Count)
            Dim texto As String = ""
            For Each elemento As String In elementos
                texto &= "[" & ValorElemento(elemento, columnas, registros(fila - 1), fila) & "]"
            Next
            filas.Add(texto)
        Next
        Return String.Join("}", filas.ToArray)
    End Function

    ' Parte la lista del SELECT en las comas que no están entre paréntesis.
    Private Function PartirLista(ByVal lista As String) As Collections.Generic.List(Of String)
        Dim elementos As New Collections.Generic.List(Of String)
        Dim nivel As Integer = 0
        Dim actual As String = ""
        For Each c As Char In lista
            If c = "("c Then nivel += 1
            If c = ")"c Then nivel -= 1
            If c = ","c AndAlso nivel = 0 Then
                elementos.Add(actual.Trim)
                actual = ""
            Else
                actual &= c
            End If
        Next
        elementos.Add(actual.Trim)
        Return elementos
    End Function

    ' El valor de un elemento del SELECT para un registro.
    Private Function ValorElemento(ByVal elemento As String, ByVal columnas() As String, ByVal campos() As String, ByVal fila As Integer) As String
        Dim i As Integer = elemento.ToUpper.IndexOf(" AS ")
        If i > 0 Then elemento = elemento.Substring(0, i).Trim
        If elemento.StartsWith("'") Then Return elemento.Trim("'"c)
        If elemento.ToUpper = "ROWNUM" Then Return fila.ToString
        If elemento.ToUpper.StartsWith("TO_CHAR(") Then
            Dim columna As String = elemento.Substring(8).Split(","c)(0).Trim
            Dim texto As String = Valor(columnas, campos, SinTabla(columna))
            If texto = "" Then Return ""
            Return Fecha(texto).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        End If
        Return Valor(columnas, campos, SinTabla(elemento))
    End Function

    ' Quita el prefijo "TABLA." de una columna.
    Private Function SinTabla(ByVal columna As String) As String
        Return columna.Substring(columna.LastIndexOf(".") + 1)
    End Function

    ' El valor de una columna del registro (vacío si el archivo no la tiene).
    Private Function Valor(ByVal columnas() As String, ByVal campos() As String, ByVal columna As String) As String
        Dim i As Integer = Array.IndexOf(columnas, columna)
        If i < 0 OrElse i >= campos.Length Then Return ""
        Return campos(i)
    End Function

    Private Function Fecha(ByVal texto As String) As Date
        Return Date.ParseExact(texto.Trim, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' c) Guarda lo recibido en datos/recibido.txt y cuenta los registros de cada sección <tab_...].
    Private Function Cargar(ByVal cuerpo As String) As String
        Dim ini As String = ""
        Dim resto As String = cuerpo
        Dim i As Integer = cuerpo.IndexOf("ini=")
        Dim j As Integer = cuerpo.IndexOf("&sede=")
        If i >= 0 AndAlso j > i Then
            ini = cuerpo.Substring(i + 4, j - i - 4)
            resto = cuerpo.Substring(j + 1)
        End If
        Dim valores = Parametros(resto)
        Dim sede As String = "", id As String = "", fe As String = ""
        valores.TryGetValue("sede", sede)
        valores.TryGetValue("id", id)
        valores.TryGetValue("fe", fe)
        File.AppendAllText(Path.Combine(CarpetaDatos, "recibido.txt"),
            Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & Environment.NewLine &
            "sede=" & sede & Environment.NewLine & "id=" & id & Environment.NewLine &
            "fe=" & fe & Environment.NewLine & "ini=" & ini & Environment.NewLine)

        Dim respuesta As String = ""
        Dim secciones() As String = Regex.Split(ini, "<tab_")
        For k As Integer = 1 To secciones.Length - 1
            Dim fin As Integer = secciones(k).IndexOf("]")
            If fin < 0 Then fin = secciones(k).Length
            Dim nombre As String = secciones(k).Substring(0, fin)
            Dim registros As Integer = 0
            For Each c As Char In secciones(k).Substring(Math.Min(fin + 1, secciones(k).Length))
                If c = "]"c Then registros += 1
            Next
            respuesta &= "tab_" & nombre & ": " & registros & " registros recibidos|"
        Next
        Return respuesta
    End Function

End Module
