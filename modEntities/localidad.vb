Imports MySql.Data.MySqlClient

''' <summary>
''' One row of the localidad table, under the province provincia_id. v_provincia is that
''' province's name, read with the row.
''' </summary>
Public Class localidad
    Inherits ClsFila

    Public Property cp As [String] = ""
    Public Property capital As Boolean
    Public Property provincia_id As Int32
    Public Property Provincia As provincia
    Public Property v_provincia As [String] = ""

    ''' <summary>
    ''' The "l." and "p." prefixes require the FROM clause of FillList.
    ''' </summary>
    Public Shared ReadOnly Property CAMPOS As [String] = "l.id,l.nombre,l.cp,l.capital,l.provincia_id,p.nombre AS v_provincia"

    Protected Overrides ReadOnly Property Tabla As [String] = "localidad"

    ''' <summary>
    ''' The localities whose name holds the text, in the province provinciaId (0: in any province).
    ''' The defaults give every row.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySqlConnection, Optional nombre As [String] = "", Optional provinciaId As Int32 = 0) As List(Of localidad)
        Dim Lista As New List(Of localidad)
        Using cmd As New MySqlCommand("SELECT " & CAMPOS & " FROM localidad l LEFT JOIN provincia p ON p.id=l.provincia_id" &
                                      " WHERE l.nombre LIKE CONCAT('%',?nombre,'%') AND (?provincia_id=0 OR l.provincia_id=?provincia_id) ORDER BY l.nombre")
            cmd.Parameters.AddWithValue("?nombre", nombre)
            cmd.Parameters.AddWithValue("?provincia_id", provinciaId)
            For Each Fila As DataRow In Consultar(cmd, _Conexion).Rows
                Lista.Add(New localidad With {.id = CInt(Fila("id")), .nombre = CStr(Fila("nombre")), .cp = CStr(Fila("cp")),
                          .capital = CBool(Fila("capital")), .provincia_id = CInt(Fila("provincia_id")), .v_provincia = Fila("v_provincia").ToString()})
            Next
        End Using
        Return Lista
    End Function

    ''' <summary>
    ''' Stores the new id in this row and returns it.
    ''' </summary>
    Public Overrides Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
        Using cmd As New MySqlCommand("INSERT INTO localidad (nombre,cp,capital,provincia_id) VALUES (?nombre,?cp,?capital,?provincia_id)")
            CargarParametros(cmd)
            id = CInt(Ejecutar(cmd, _Conexion, _tran))
        End Using
        Return id
    End Function

    Public Overrides Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Using cmd As New MySqlCommand("UPDATE localidad SET nombre=?nombre,cp=?cp,capital=?capital,provincia_id=?provincia_id WHERE id=?id")
            CargarParametros(cmd)
            cmd.Parameters.AddWithValue("?id", id)
            Ejecutar(cmd, _Conexion, _tran)
        End Using
        Return True
    End Function

    Private Sub CargarParametros(cmd As MySqlCommand)
        cmd.Parameters.AddWithValue("?nombre", nombre)
        cmd.Parameters.AddWithValue("?cp", cp)
        cmd.Parameters.AddWithValue("?capital", capital)
        cmd.Parameters.AddWithValue("?provincia_id", provincia_id)
    End Sub

End Class
