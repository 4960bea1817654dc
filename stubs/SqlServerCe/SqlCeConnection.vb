' Stand-in de System.Data.SqlServerCe.SqlCeConnection (SQL Server Compact, solo Windows): abre con
' SQLite, por Mono.Data.Sqlite, el archivo que nombra "Data Source" en la cadena de conexión.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Public Class SqlCeConnection
        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        Public Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("La conexión ya está abierta.")
            Dim archivo As String = Regex.Match(ConnectionString, "Data Source\s*=\s*""?([^"";]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim
            If IO.Path.DirectorySeparatorChar = "/"c Then archivo = archivo.Replace("\", "/")
            Sqlite = New SqliteConnection("Data Source=" & archivo & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand With {.Connection = Me}
        End Function

        ' Como en SQL Server Compact, cerrar la conexión sin Commit deshace la transacción.
        Public Function BeginTransaction() As SqlCeTransaction
            Return New SqlCeTransaction With {.Sqlite = Sqlite.BeginTransaction()}
        End Function
    End Class

    ' La transacción de SQLite abarca cada comando de su conexión.
    Public Class SqlCeTransaction
        Friend Sqlite As SqliteTransaction

        Public Sub Commit()
            Sqlite.Commit()
        End Sub
    End Class
End Namespace
