Imports MySql.Data.MySqlClient

''' <summary>
''' One row of the pais table.
''' </summary>
Public Class pais
    Inherits ClsFila

    Private _Provincias As List(Of provincia)

    ''' <summary>
    ''' The provinces of this country, taken from ClsEnumerados on first read and again after it is
    ''' set to Nothing. An unsaved country has none.
    ''' </summary>
    Public Property Provincias As List(Of provincia)
        Get
            If _Provincias Is Nothing Then
                _Provincias = ClsEnumerados.Instancia.Provincias.Where(Function(p) p.pais_id = id).ToList()
            End If
            Return _Provincias
        End Get
        Set(value As List(Of provincia))
            _Provincias = value
        End Set
    End Property

    Public Shared ReadOnly Property CAMPOS As [String] = "p.id,p.nombre"

    Protected Overrides ReadOnly Property Tabla As [String] = "pais"

    Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of pais)
        Dim Lista As New List(Of pais)
        Using cmd As New MySqlCommand("SELECT " & CAMPOS & " FROM pais p ORDER BY p.nombre")
            For Each Fila As DataRow In Consultar(cmd, _Conexion).Rows
                Lista.Add(New pais With {.id = CInt(Fila("id")), .nombre = CStr(Fila("nombre"))})
            Next
        End Using
        Return Lista
    End Function

    ''' <summary>
    ''' Stores the new id in this row and returns it.
    ''' </summary>
    Public Overrides Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
        Using cmd As New MySqlCommand("INSERT INTO pais (nombre) VALUES (?nombre)")
            cmd.Parameters.AddWithValue("?nombre", nombre)
            id = CInt(Ejecutar(cmd, _Conexion, _tran))
        End Using
        Return id
    End Function

    Public Overrides Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Using cmd As New MySqlCommand("UPDATE pais SET nombre=?nombre WHERE id=?id")
            cmd.Parameters.AddWithValue("?nombre", nombre)
            cmd.Parameters.AddWithValue("?id", id)
            Ejecutar(cmd, _Conexion, _tran)
        End Using
        Return True
    End Function

End Class
