' Stand-in de SqlCeParameter y su colección (SQL Server Compact). El valor se convierte a su
' SqlDbType como lo hace SQL Server Compact antes de pasarlo a SQLite; las fechas se guardan como
' texto ISO, que SQLite y Mono.Data.Sqlite leen como fechas.
Imports System.Globalization

Namespace System.Data.SqlServerCe
    Public Class SqlCeParameter
        Public Property ParameterName As String
        Public Property SqlDbType As SqlDbType = SqlDbType.Variant
        Public Property Value As Object

        Public Sub New(ByVal nombre As String, ByVal tipo As SqlDbType)
            ParameterName = nombre
            SqlDbType = tipo
        End Sub

        ''' <summary>
        ''' The type stays Variant here, so the value goes to SQLite unchanged except that dates
        ''' become ISO text, unlike SQL Server Compact, which infers the parameter type from the
        ''' value.
        ''' </summary>
        Public Sub New(ByVal nombre As String, ByVal valor As Object)
            ParameterName = nombre
            Value = valor
        End Sub

        Friend Function ValorSqlite() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            Select Case SqlDbType
                Case SqlDbType.Int, SqlDbType.BigInt, SqlDbType.SmallInt, SqlDbType.TinyInt
                    Return Convert.ToInt64(Value, inv)
                Case SqlDbType.Float, SqlDbType.Real
                    Return Convert.ToDouble(Value, inv)
                Case SqlDbType.Decimal, SqlDbType.Money
                    Return Convert.ToDecimal(Value, inv).ToString(inv)
                Case SqlDbType.Bit
                    Return If(Convert.ToBoolean(Value), 1, 0)
                Case SqlDbType.DateTime
                    If TypeOf Value Is String Then
                        Return Fecha(DateTime.ParseExact(CStr(Value).Trim, {"dd/MM/yyyy", "dd/MM/yyyy HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"}, inv, DateTimeStyles.None))
                    End If
                    Return Fecha(Convert.ToDateTime(Value, inv))
                Case SqlDbType.Variant
                    If TypeOf Value Is DateTime Then Return Fecha(CDate(Value))
                    Return Value
                Case Else
                    If TypeOf Value Is DateTime Then Return Fecha(CDate(Value))
                    Return Convert.ToString(Value, inv)
            End Select
        End Function

        Private Shared Function Fecha(ByVal d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class SqlCeParameterCollection
        Inherits Collections.ObjectModel.Collection(Of SqlCeParameter)

        Public Overloads Function Add(ByVal parametro As SqlCeParameter) As SqlCeParameter
            MyBase.Add(parametro)
            Return parametro
        End Function

        Public Function AddWithValue(ByVal nombre As String, ByVal valor As Object) As SqlCeParameter
            Return Add(New SqlCeParameter(nombre, valor))
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal nombre As String) As SqlCeParameter
            Get
                For Each p As SqlCeParameter In Me
                    If String.Equals(p.ParameterName, nombre, StringComparison.OrdinalIgnoreCase) Then Return p
                Next
                Throw New IndexOutOfRangeException("No hay un parámetro " & nombre & ".")
            End Get
        End Property
    End Class
End Namespace
