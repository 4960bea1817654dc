' Stand-in del actualizador (Actualizador.exe) que arranca la verificación de versión del PDA:
' solo anota en actualizador.log, en su carpeta, que le pidieron actualizar el módulo.
Module Actualizador

    Sub Main(ByVal args() As String)
        Dim modulo As String = ""
        If args.Length > 0 Then modulo = args(0)
        Dim carpeta As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        System.IO.File.AppendAllText(System.IO.Path.Combine(carpeta, "actualizador.log"),
            Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " actualizar " & modulo & Environment.NewLine)
    End Sub

End Module
