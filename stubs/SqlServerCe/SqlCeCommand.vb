' Stand-in de SqlCeCommand y SqlCeDataAdapter (SQL Server Compact). El SQL del programa queda como
' está escrito: aquí se traduce al de SQLite el dialecto que usa (ver Dialecto.vb).
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Public Class SqlCeCommand
        Public Property Connection As SqlCeConnection
        Public Property Transaction As SqlCeTransaction
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        ' SQL Server Compact compila aquí la sentencia; SQLite lo hace al ejecutarla.
        Public Sub Prepare()
        End Sub

        Public Function ExecuteNonQuery() As Integer
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then
                Throw New InvalidOperationException("ExecuteNonQuery requiere una conexión abierta. El estado actual de la conexión es Closed.")
            End If
            If Dialecto.AlterarColumna(CommandText, Connection.Sqlite) Then Return -1
            Using c As SqliteCommand = Crear(Connection.Sqlite)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Friend Function Crear(ByVal cn As SqliteConnection) As SqliteCommand
            Dim c As New SqliteCommand(Dialecto.Traducir(CommandText, cn), cn)
            For Each p As SqlCeParameter In Parameters
                c.Parameters.Add(New SqliteParameter(p.ParameterName, p.ValorSqlite()))
            Next
            Return c
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Public Property SelectCommand As SqlCeCommand

        Public Function Fill(ByVal ds As DataSet) As Integer
            Return Fill(ds, 0, 0, "Table")
        End Function

        Public Function Fill(ByVal ds As DataSet, ByVal tabla As String) As Integer
            Return Fill(ds, 0, 0, tabla)
        End Function

        ' Como en SQL Server Compact, el adaptador abre la conexión si está cerrada y la vuelve a cerrar.
        Public Function Fill(ByVal ds As DataSet, ByVal inicio As Integer, ByVal maximo As Integer, ByVal tabla As String) As Integer
            Dim cn As SqlCeConnection = SelectCommand.Connection
            Dim abierta As Boolean = cn.Sqlite IsNot Nothing
            If Not abierta Then cn.Open()
            Try
                Using c As SqliteCommand = SelectCommand.Crear(cn.Sqlite), a As New SqliteDataAdapter(c)
                    Return a.Fill(ds, inicio, maximo, tabla)
                End Using
            Finally
                If Not abierta Then cn.Close()
            End Try
        End Function
    End Class
End Namespace
