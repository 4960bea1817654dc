Imports System.Data.SqlServerCe

''' <summary>
''' Shared by the entry and list forms: queries and commands on the handheld's database, with their
''' values given as parameters @p0, @p1, ... in order, and the lists filled from them.
''' </summary>
Module Datos

    Function Consultar(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim adaptador As New SqlCeDataAdapter
        Dim conexion1 As New SqlCeConnection
        Dim dataset1 As New DataSet
        conexion1.ConnectionString = Login.PDAConeccion
        adaptador.SelectCommand = Comando(conexion1, sql, valores)
        adaptador.Fill(dataset1)
        Return dataset1.Tables(0)
    End Function

    Sub Ejecutar(ByVal sql As String, ByVal ParamArray valores() As Object)
        Dim conexion1 As New SqlCeConnection
        conexion1.ConnectionString = Login.PDAConeccion
        Dim comando1 As SqlCeCommand = Comando(conexion1, sql, valores)
        conexion1.Open()
        Try
            comando1.ExecuteNonQuery()
        Finally
            conexion1.Close()
        End Try
    End Sub

    Private Function Comando(ByVal conexion1 As SqlCeConnection, ByVal sql As String, ByVal valores() As Object) As SqlCeCommand
        Dim comando1 As SqlCeCommand = conexion1.CreateCommand()
        comando1.CommandText = sql
        For i As Integer = 0 To valores.Length - 1
            comando1.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return comando1
    End Function

    ''' <summary>
    ''' Fills a combo with the first column of each row; with a second column, the item is the name,
    ''' a run of spaces and the code, which Codigo reads back from the end.
    ''' </summary>
    Sub Listar(ByVal combo As ComboBox, ByVal tabla As DataTable)
        combo.Items.Clear()
        For Each fila As DataRow In tabla.Rows
            If tabla.Columns.Count > 1 Then
                combo.Items.Add(fila(0).ToString.Trim & Space(60) & fila(1).ToString.Trim)
            Else
                combo.Items.Add(fila(0).ToString.Trim)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The code that ends an item such as "BOVINO      BOV"; "" for an empty item.
    ''' </summary>
    Function Codigo(ByVal item As String) As String
        Return item.Substring(item.LastIndexOf(" ") + 1)
    End Function

    ''' <summary>
    ''' The code that starts an item such as "ARE - ARETE".
    ''' </summary>
    Function CodigoInicial(ByVal item As String) As String
        Return item.Split(" "c)(0)
    End Function

    ''' <summary>
    ''' Choosing a species lists its breeds and categories, each item ending in its code.
    ''' </summary>
    Sub ListarRazas(ByVal especie As ComboBox, ByVal raza As ComboBox, ByVal categoria As ComboBox)
        Dim codigoEspecie As String = Codigo(Convert.ToString(especie.SelectedItem))
        Listar(raza, Consultar("SELECT NOMB_RAZA_RAZ, RAZA_ANIM_RAZ FROM RAZAS WHERE ESPE_ANIM_ANI=@p0 ORDER BY NOMB_RAZA_RAZ", codigoEspecie))
        Listar(categoria, Consultar("SELECT NOMB_CATE_CAT, CATE_ANIM_CAT FROM CATEGORIAS WHERE ESPE_ANIM_ANI=@p0 ORDER BY NOMB_CATE_CAT", codigoEspecie))
    End Sub
End Module
