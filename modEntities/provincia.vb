Imports MySql.Data.MySqlClient

''' <summary>
''' One row of the provincia table, under the country pais_id.
''' </summary>
Public Class provincia
    Inherits ClsFila

    Public Property pais_id As Int32
    Public Property Pais As pais

    Private _Localidades As List(Of localidad)

    ''' <summary>
    ''' The localities of this province, taken from ClsEnumerados on first read and again after it
    ''' is set to Nothing. An unsaved province has none.
    ''' </summary>
    Public Property Localidades As List(Of localidad)
        Get
            If _Localidades Is Nothing Then
                _Localidades = ClsEnumerados.Instancia.Localidades.Where(Function(l) l.provincia_id = id).ToList()
            End If
            Return _Localidades
        End Get
        Set(value As List(Of localidad))
            _Localidades = value
        End Set
    End Property

    Public Shared ReadOnly Property CAMPOS As [String] = "p.id,p.nombre,p.pais_id"

    Protected Overrides ReadOnly Property Tabla As [String] = "provincia"

    Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of provincia)
        Dim Lista As New List(Of provincia)
        Using cmd As New MySqlCommand("SELECT " & CAMPOS & " FROM provincia p ORDER BY p.nombre")
            For Each Fila As DataRow In Consultar(cmd, _Conexion).Rows
                Lista.Add(New provincia With {.id = CInt(Fila("id")), .nombre = CStr(Fila("nombre")), .pais_id = CInt(Fila("pais_id"))})
            Next
        End Using
        Return Lista
    End Function

    ''' <summary>
    ''' Stores the new id in this row and returns it.
    ''' </summary>
    Public Overrides Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
        Using cmd As New MySqlCommand("INSERT INTO provincia (nombre,pais_id) VALUES (?nombre,?pais_id)")
            cmd.Parameters.AddWithValue("?nombre", nombre)
            cmd.Parameters.AddWithValue("?pais_id", pais_id)
            id = CInt(Ejecutar(cmd, _Conexion, _tran))
        End Using
        Return id
    End Function

    Public Overrides Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Using cmd As New MySqlCommand("UPDATE provincia SET nombre=?nombre,pais_id=?pais_id WHERE id=?id")
            cmd.Parameters.AddWithValue("?nombre", nombre)
            cmd.Parameters.AddWithValue("?pais_id", pais_id)
            cmd.Parameters.AddWithValue("?id", id)
            Ejecutar(cmd, _Conexion, _tran)
        End Using
        Return True
    End Function

End Class
