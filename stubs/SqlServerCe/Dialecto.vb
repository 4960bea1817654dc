' Parte del stand-in de SQL Server Compact: traduce a SQLite el dialecto que usa el SQL del
' programa: "+" que une texto, CONVERT(NVARCHAR|NUMERIC, x[, 103|108]), INFORMATION_SCHEMA.COLUMNS
' y ALTER TABLE ... ALTER COLUMN.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Friend Module Dialecto
        ''' <summary>
        ''' Only a bare or dotted name is matched as the value to convert, so CONVERT over any other
        ''' expression reaches SQLite untouched, whereas SQL Server Compact accepts any expression
        ''' there.
        ''' </summary>
        Private ReadOnly Convertir As New Regex("CONVERT\s*\(\s*(NVARCHAR|NUMERIC)\s*,\s*([\w.]+)\s*(?:,\s*(\d+)\s*)?\)", RegexOptions.IgnoreCase)
        Private ReadOnly Alterar As New Regex("^\s*ALTER\s+TABLE\s+(\w+)\s+ALTER\s+COLUMN\s+(\w+)\s+(.+?)\s*$", RegexOptions.IgnoreCase)
        Private ReadOnly Precision As New Regex("\(\s*(\d+)\s*(?:,\s*(\d+)\s*)?\)")

        Function Traducir(ByVal sql As String, ByVal cn As SqliteConnection) As String
            ' Fuera de los literales, "+" une texto; como en SQL Server Compact, NULL unido da NULL.
            Dim s As New StringBuilder
            Dim enLiteral As Boolean = False
            For Each c As Char In sql
                If c = "'"c Then enLiteral = Not enLiteral
                s.Append(If(c = "+"c AndAlso Not enLiteral, "||", c.ToString))
            Next
            sql = Convertir.Replace(s.ToString, AddressOf Conversion)
            If sql.IndexOf("INFORMATION_SCHEMA.COLUMNS", StringComparison.OrdinalIgnoreCase) >= 0 Then
                CrearColumnas(cn)
                sql = Regex.Replace(sql, "INFORMATION_SCHEMA\.COLUMNS", "temp.INFORMATION_SCHEMA_COLUMNS", RegexOptions.IgnoreCase)
            End If
            Return sql
        End Function

        Private Function Conversion(ByVal m As Match) As String
            Dim x As String = m.Groups(2).Value
            If m.Groups(1).Value.ToUpper = "NUMERIC" Then Return "CAST(" & x & " AS NUMERIC)"
            Select Case m.Groups(3).Value
                Case "103" : Return "strftime('%d/%m/%Y', " & x & ")"
                Case "108" : Return "strftime('%H:%M:%S', " & x & ")"
                ' Any style other than 103 or 108 is ignored in this stub and the value is only
                ' cast to text, unlike SQL Server Compact, where CONVERT applies the given style.
                Case Else : Return "CAST(" & x & " AS TEXT)"
            End Select
        End Function

        ' INFORMATION_SCHEMA.COLUMNS, hecha de lo que SQLite sabe de cada tabla.
        Private Sub CrearColumnas(ByVal cn As SqliteConnection)
            Ejecutar(cn, "DROP TABLE IF EXISTS temp.INFORMATION_SCHEMA_COLUMNS")
            Ejecutar(cn, "CREATE TEMP TABLE INFORMATION_SCHEMA_COLUMNS (TABLE_NAME TEXT, COLUMN_NAME TEXT, ORDINAL_POSITION INT, DATA_TYPE TEXT, NUMERIC_PRECISION INT, NUMERIC_SCALE INT)")
            Dim tablas As New List(Of String)
            Using c As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table'", cn), r As SqliteDataReader = c.ExecuteReader
                While r.Read : tablas.Add(r.GetString(0)) : End While
            End Using
            For Each t As String In tablas
                Using c As New SqliteCommand("PRAGMA table_info(" & t & ")", cn), r As SqliteDataReader = c.ExecuteReader
                    While r.Read
                        Dim tipo As String = r("type").ToString
                        Dim p As Match = Precision.Match(tipo)
                        Using i As New SqliteCommand("INSERT INTO temp.INFORMATION_SCHEMA_COLUMNS VALUES (@t, @c, @o, @d, @p, @s)", cn)
                            i.Parameters.Add(New SqliteParameter("@t", t))
                            i.Parameters.Add(New SqliteParameter("@c", r("name").ToString))
                            i.Parameters.Add(New SqliteParameter("@o", Convert.ToInt64(r("cid")) + 1))
                            i.Parameters.Add(New SqliteParameter("@d", Regex.Replace(tipo, "\s*\(.*$", "").ToLower))
                            i.Parameters.Add(New SqliteParameter("@p", If(tipo.ToUpper.StartsWith("NUMERIC") AndAlso p.Success, CObj(p.Groups(1).Value), DBNull.Value)))
                            i.Parameters.Add(New SqliteParameter("@s", If(tipo.ToUpper.StartsWith("NUMERIC") AndAlso p.Success, CObj(Val(p.Groups(2).Value)), DBNull.Value)))
                            i.ExecuteNonQuery()
                        End Using
                    End While
                End Using
            Next
        End Sub

        ' SQLite no cambia el tipo de una columna: la tabla se rehace con el tipo nuevo y sus filas.
        Function AlterarColumna(ByVal sql As String, ByVal cn As SqliteConnection) As Boolean
            Dim m As Match = Alterar.Match(sql)
            If Not m.Success Then Return False
            Dim tabla As String = m.Groups(1).Value
            Dim crear As String
            Using c As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type='table' AND name=@t COLLATE NOCASE", cn)
                c.Parameters.Add(New SqliteParameter("@t", tabla))
                crear = CStr(c.ExecuteScalar)
            End Using
            crear = Regex.Replace(crear, "(\b" & m.Groups(2).Value & "\s+)\w+(\s*\([^)]*\))?", "${1}" & m.Groups(3).Value, RegexOptions.IgnoreCase)
            Ejecutar(cn, "BEGIN")
            Ejecutar(cn, "ALTER TABLE " & tabla & " RENAME TO " & tabla & "_ANTERIOR")
            Ejecutar(cn, crear)
            Ejecutar(cn, "INSERT INTO " & tabla & " SELECT * FROM " & tabla & "_ANTERIOR")
            Ejecutar(cn, "DROP TABLE " & tabla & "_ANTERIOR")
            Ejecutar(cn, "COMMIT")
            Return True
        End Function

        Private Sub Ejecutar(ByVal cn As SqliteConnection, ByVal sql As String)
            Using c As New SqliteCommand(sql, cn)
                c.ExecuteNonQuery()
            End Using
        End Sub
    End Module
End Namespace
