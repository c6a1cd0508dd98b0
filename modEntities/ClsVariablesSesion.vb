Imports MySql.Data.MySqlClient

''' <summary>
''' The session of the ERP's programs: the open connection that the data layer reads and writes
''' through. The writes begin a transaction on it, so it is opened here.
''' </summary>
Public Class ClsVariablesSesion

    ''' <summary>
    ''' The session in use. frmGeografia and DlgLocalidad set it from the session they are given.
    ''' </summary>
    Public Shared Property Instancia As ClsVariablesSesion

    Public Property Conexion As MySqlConnection

    Public Sub New(ByVal CadenaConexion As String)
        Conexion = New MySqlConnection(CadenaConexion)
        Conexion.Open()
    End Sub

End Class
