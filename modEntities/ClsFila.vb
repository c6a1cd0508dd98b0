Imports MySql.Data.MySqlClient

''' <summary>
''' What the country, province and locality rows share: the key, the name, the row state and the
''' writes. As in nuevocliente, a write opens its own transaction only when the caller passes
''' none, ends only that one, and rethrows a failure as a plain Exception.
''' </summary>
Public MustInherit Class ClsFila

    Public Property id As Int32
    Public Property nombre As [String] = ""

    ''' <summary>
    ''' Kept only in memory: "N" to insert, "U" to update, "D" to delete; Chr(0) once written.
    ''' </summary>
    Public Property EstadoFila As [Char]

    Protected MustOverride ReadOnly Property Tabla As [String]

    Public MustOverride Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32

    Public MustOverride Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean

    Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Using cmd As New MySqlCommand("DELETE FROM " & Tabla & " WHERE id=?id")
            cmd.Parameters.AddWithValue("?id", id)
            Ejecutar(cmd, _Conexion, _tran)
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Runs the write and returns the id the server reports for it.
    ''' </summary>
    Protected Shared Function Ejecutar(cmd As MySqlCommand, _Conexion As MySqlConnection, _tran As MySqlTransaction) As Int64
        Dim transa As MySqlTransaction = If(_tran, _Conexion.BeginTransaction())
        cmd.Connection = _Conexion
        cmd.Transaction = transa
        Try
            cmd.ExecuteNonQuery()
            If _tran Is Nothing Then
                transa.Commit()
            End If
        Catch ex As Exception
            If _tran Is Nothing Then
                transa.Rollback()
            End If
            Throw New Exception(ex.Message)
        End Try
        Return cmd.LastInsertedId
    End Function

    ''' <summary>
    ''' Fills a DataTable with the rows the command selects.
    ''' </summary>
    Protected Shared Function Consultar(cmd As MySqlCommand, _Conexion As MySqlConnection) As DataTable
        Dim Dt As New DataTable
        cmd.Connection = _Conexion
        Using da As New MySqlDataAdapter(cmd)
            da.Fill(Dt)
        End Using
        Return Dt
    End Function

End Class
