' Maps rows of the nuevocliente MySQL table to objects of this class and writes them back. Reads
' go through FillList or FillBynuevocliente, which fill a DataTable with the CAMPOS column list
' and pass each row to CargarFila. Writes go through Insert, Update, InsertUpdate and Delete,
' which bind the object's properties as named parameters. NULL and blank values are swapped in
' both directions: NULL text loads as an empty string and a NULL FechaNac loads as 1900-01-01, and
' the write methods send those blanks back as NULL. Each write method runs inside the caller's
' transaction when one is passed, and otherwise opens and finishes its own.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Public Class nuevocliente
    ''' <summary>
    ''' The text properties are compared with "" before writing. In VB, Nothing = "" is True, so a
    ''' property set to Nothing is also written as NULL.
    ''' </summary>
    Public Property Cuit As [String]
    Public Property apellido As [String]
    Public Property nombre As [String]
    Public Property Casado As [String]
    Public Property sexo As [String]
    Public Property domicilio As [String]
    ''' <summary>
    ''' 1900-01-01 00:00:00 is this class's blank date. The constructor and CargarFila set it when
    ''' there is no date, and every write method turns it into NULL, so that exact date can never be
    ''' stored as a real value.
    ''' </summary>
    Public Property FechaNac As DateTime
    Public Property dni As [String]
    Public Property mail As [String]
    Public Property obs As [String]
    Public Property localidadID As [String]
    Public Property PreFijo As [String]
    Public Property Telefonos As [String]
    Public Property AreaMovil As [String]
    Public Property TelMovil As [String]
    Public Property iva As [String]
    Public Property CodCliente As [String]

    ''' <summary>
    ''' EstadoFila is not part of CAMPOS or of any SQL statement here. Within this class only Clone
    ''' assigns it, and the constructor leaves it at the Char default.
    ''' </summary>
    Public Property EstadoFila As [Char]
#Region "Campos"

    ''' <summary>
    ''' Every column is prefixed with the alias n, so any query using this list must alias the table
    ''' as n. The result columns come back without the prefix, and CargarFila reads them by those
    ''' plain names, so the order of this list does not matter but the names must match.
    ''' </summary>
    Public Shared ReadOnly Property CAMPOS As [String]
        Get
            Return "n.Cuit,n.apellido,n.nombre,n.Casado,n.sexo,n.domicilio,n.FechaNac,n.dni,n.mail,n.obs,n.localidadID,n.PreFijo,n.Telefonos,n.AreaMovil,n.TelMovil,n.iva,n.CodCliente"
        End Get
    End Property

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Starts every text property at "" and the date at the blank 1900-01-01. A new object
    ''' therefore writes NULL for every column except CodCliente until its values are set.
    ''' </summary>
    Public Sub New()

        Cuit = ""
        apellido = ""
        nombre = ""
        Casado = ""
        sexo = ""
        domicilio = ""
        FechaNac = CDate("1900-01-01 00:00:00")
        dni = ""
        mail = ""
        obs = ""
        localidadID = ""
        PreFijo = ""
        Telefonos = ""
        AreaMovil = ""
        TelMovil = ""
        iva = ""
        CodCliente = ""
    End Sub

    ''' <summary>
    ''' Copies all seventeen data properties plus EstadoFila into a fresh object. Strings are
    ''' immutable, so later changes to either object do not affect the other.
    ''' </summary>
    Public Function Clone() As nuevocliente

        Dim _nuevocliente As New nuevocliente

        _nuevocliente.Cuit = Me.Cuit
        _nuevocliente.apellido = Me.apellido
        _nuevocliente.nombre = Me.nombre
        _nuevocliente.Casado = Me.Casado
        _nuevocliente.sexo = Me.sexo
        _nuevocliente.domicilio = Me.domicilio
        _nuevocliente.FechaNac = Me.FechaNac
        _nuevocliente.dni = Me.dni
        _nuevocliente.mail = Me.mail
        _nuevocliente.obs = Me.obs
        _nuevocliente.localidadID = Me.localidadID
        _nuevocliente.PreFijo = Me.PreFijo
        _nuevocliente.Telefonos = Me.Telefonos
        _nuevocliente.AreaMovil = Me.AreaMovil
        _nuevocliente.TelMovil = Me.TelMovil
        _nuevocliente.iva = Me.iva
        _nuevocliente.CodCliente = Me.CodCliente
        _nuevocliente.EstadoFila = Me.EstadoFila
        Return _nuevocliente
    End Function
#End Region

#Region "Metodos Generador"

    ''' <summary>
    ''' Loads every row of the table, with no filter, into a new list built through CargarLista. If
    ''' the connection is closed, the data adapter opens it for the fill and closes it again, so the
    ''' caller need not open it first.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of nuevocliente)

        Using cmd As New MySqlCommand

            Dim Lista As New List(Of nuevocliente)

            cmd.CommandText = "SELECT " & CAMPOS & " FROM nuevocliente n"

            cmd.Connection = _Conexion
            Dim da As New MySqlDataAdapter(cmd)

            Dim Dt As New DataTable
            da.Fill(Dt)
            CargarLista(Dt, Lista)
            Return Lista
        End Using

    End Function


    ''' <summary>
    ''' Turns each DataRow into a new object and appends it to Lista. Existing items are kept. An
    ''' empty table adds nothing, so FillList then returns an empty list rather than Nothing.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of nuevocliente))

        If Dt.Rows.Count > 0 Then
            For Each fila As DataRow In Dt.Rows
                Dim nuevo As New nuevocliente()

                CargarFila(fila, nuevo)

                Lista.Add(nuevo)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Copies one row into O, column by column, by column name. Any name missing from the row
    ''' raises an exception, so this method, CAMPOS and the SQL statements must be changed together.
    ''' Each column follows the same rule: DBNull becomes the blank value, so a NULL mail loads as
    ''' "" and a NULL FechaNac loads as 1900-01-01. EstadoFila is left untouched.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As nuevocliente)

        If Fila("Cuit") IsNot DBNull.Value Then
            O.Cuit = CStr(Fila("Cuit"))
        Else
            O.Cuit = ""
        End If

        If Fila("apellido") IsNot DBNull.Value Then
            O.apellido = CStr(Fila("apellido"))
        Else
            O.apellido = ""
        End If

        If Fila("nombre") IsNot DBNull.Value Then
            O.nombre = CStr(Fila("nombre"))
        Else
            O.nombre = ""
        End If

        If Fila("Casado") IsNot DBNull.Value Then
            O.Casado = CStr(Fila("Casado"))
        Else
            O.Casado = ""
        End If

        If Fila("sexo") IsNot DBNull.Value Then
            O.sexo = CStr(Fila("sexo"))
        Else
            O.sexo = ""
        End If

        If Fila("domicilio") IsNot DBNull.Value Then
            O.domicilio = CStr(Fila("domicilio"))
        Else
            O.domicilio = ""
        End If

        If Fila("FechaNac") IsNot DBNull.Value Then
            ' The value is turned into text and parsed back with DateTime.Parse, so both steps use
            ' the current culture's date format.
            O.FechaNac = DateTime.Parse(Fila("FechaNac").ToString())
        Else
            O.FechaNac = CDate("1900-01-01 00:00:00")
        End If

        If Fila("dni") IsNot DBNull.Value Then
            O.dni = CStr(Fila("dni"))
        Else
            O.dni = ""
        End If

        If Fila("mail") IsNot DBNull.Value Then
            O.mail = CStr(Fila("mail"))
        Else
            O.mail = ""
        End If

        If Fila("obs") IsNot DBNull.Value Then
            O.obs = CStr(Fila("obs"))
        Else
            O.obs = ""
        End If

        If Fila("localidadID") IsNot DBNull.Value Then
            O.localidadID = CStr(Fila("localidadID"))
        Else
            O.localidadID = ""
        End If

        If Fila("PreFijo") IsNot DBNull.Value Then
            O.PreFijo = CStr(Fila("PreFijo"))
        Else
            O.PreFijo = ""
        End If

        If Fila("Telefonos") IsNot DBNull.Value Then
            O.Telefonos = CStr(Fila("Telefonos"))
        Else
            O.Telefonos = ""
        End If

        If Fila("AreaMovil") IsNot DBNull.Value Then
            O.AreaMovil = CStr(Fila("AreaMovil"))
        Else
            O.AreaMovil = ""
        End If

        If Fila("TelMovil") IsNot DBNull.Value Then
            O.TelMovil = CStr(Fila("TelMovil"))
        Else
            O.TelMovil = ""
        End If

        If Fila("iva") IsNot DBNull.Value Then
            O.iva = CStr(Fila("iva"))
        Else
            O.iva = ""
        End If

        If Fila("CodCliente") IsNot DBNull.Value Then
            O.CodCliente = CStr(Fila("CodCliente"))
        Else
            O.CodCliente = ""
        End If

    End Sub

#End Region

#Region "Metodos Erp"

    ''' <summary>
    ''' Loads the row whose CodCliente equals Id into this same object through CargarFila. When
    ''' several rows match, only the first is used. When none match, every property keeps its
    ''' current value, so the caller cannot tell a miss from a hit by looking at the object alone.
    ''' </summary>
    Public Sub FillBynuevocliente(Id As Int32, ByRef _Conexion As MySqlConnection)


        Using cmd As New MySqlCommand

            cmd.CommandText = "SELECT " & CAMPOS & " FROM nuevocliente n WHERE CodCliente=?CodCliente"

            cmd.Connection = _Conexion
            ' Id is bound as an Int32 here, while the write methods bind CodCliente as a string of
            ' size 20.
            cmd.Parameters.AddWithValue("?CodCliente", Id)
            Dim da As New MySqlDataAdapter(cmd)

            Dim Dt As New DataTable
            da.Fill(Dt)

            If Dt.Rows.Count > 0 Then
                CargarFila(Dt.Rows(0), Me)
            End If
        End Using

    End Sub


    ''' <summary>
    ''' Inserts this object as a new row and returns the id the driver reports for the insert, also
    ''' storing it in CodCliente. Empty text and the 1900-01-01 date go in as NULL. CodCliente is
    ''' sent exactly as it is. Any failure is rethrown as a new Exception that carries only the
    ''' original message.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32

        Dim Retorno As Int32 = -1
        Dim _Parametro As New MySqlParameter
        Dim transa As MySqlTransaction
        Using cmd As New MySqlCommand

            ' The connection must be open before BeginTransaction can be called, so it is opened
            ' here when needed. It is not closed again, so it stays open after the call.
            If _Conexion.State <> ConnectionState.Open Then
                _Conexion.Open()
            End If

            ' When the caller passes no transaction, this method owns the one it starts: it
            ' commits or rolls it back itself. A caller-supplied transaction is only joined, and
            ' committing or rolling it back is left to the caller.
            If _tran Is Nothing Then
                transa = _Conexion.BeginTransaction()
            Else
                transa = _tran
            End If

            cmd.Transaction = transa

            cmd.Connection = _Conexion

            Try

                cmd.CommandText = "INSERT INTO nuevocliente (Cuit,apellido,nombre,Casado,sexo,domicilio,FechaNac,dni,mail,obs,localidadID,PreFijo,Telefonos,AreaMovil,TelMovil,iva,CodCliente) VALUES (?Cuit,?apellido,?nombre,?Casado,?sexo,?domicilio,?FechaNac,?dni,?mail,?obs,?localidadID,?PreFijo,?Telefonos,?AreaMovil,?TelMovil,?iva,?CodCliente)"

                ' Every text column follows this pattern, with VarChar 255. For example, Cuit = ""
                ' sends NULL, while Cuit = "20-1" sends that text unchanged.
                _Parametro = cmd.Parameters.Add("?Cuit", MySqlDbType.VarChar, 255)
                If Cuit = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Cuit
                End If

                _Parametro = cmd.Parameters.Add("?apellido", MySqlDbType.VarChar, 255)
                If apellido = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = apellido
                End If

                _Parametro = cmd.Parameters.Add("?nombre", MySqlDbType.VarChar, 255)
                If nombre = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = nombre
                End If

                _Parametro = cmd.Parameters.Add("?Casado", MySqlDbType.VarChar, 255)
                If Casado = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Casado
                End If

                _Parametro = cmd.Parameters.Add("?sexo", MySqlDbType.VarChar, 255)
                If sexo = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = sexo
                End If

                _Parametro = cmd.Parameters.Add("?domicilio", MySqlDbType.VarChar, 255)
                If domicilio = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = domicilio
                End If

                ' Dates are bound as Date, so only the date part is sent. The blank 1900-01-01
                ' becomes NULL, matching what CargarFila produces on load.
                _Parametro = cmd.Parameters.Add("?FechaNac", MySqlDbType.Date, 0)
                If FechaNac = CDate("1900-01-01 00:00:00") Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = FechaNac
                End If

                _Parametro = cmd.Parameters.Add("?dni", MySqlDbType.VarChar, 255)
                If dni = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = dni
                End If

                _Parametro = cmd.Parameters.Add("?mail", MySqlDbType.VarChar, 255)
                If mail = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = mail
                End If

                _Parametro = cmd.Parameters.Add("?obs", MySqlDbType.VarChar, 255)
                If obs = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = obs
                End If

                _Parametro = cmd.Parameters.Add("?localidadID", MySqlDbType.VarChar, 255)
                If localidadID = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = localidadID
                End If

                _Parametro = cmd.Parameters.Add("?PreFijo", MySqlDbType.VarChar, 255)
                If PreFijo = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = PreFijo
                End If

                _Parametro = cmd.Parameters.Add("?Telefonos", MySqlDbType.VarChar, 255)
                If Telefonos = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Telefonos
                End If

                _Parametro = cmd.Parameters.Add("?AreaMovil", MySqlDbType.VarChar, 255)
                If AreaMovil = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = AreaMovil
                End If

                _Parametro = cmd.Parameters.Add("?TelMovil", MySqlDbType.VarChar, 255)
                If TelMovil = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = TelMovil
                End If

                _Parametro = cmd.Parameters.Add("?iva", MySqlDbType.VarChar, 255)
                If iva = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = iva
                End If

                ' Unlike the other columns, CodCliente is never turned into NULL. An empty string
                ' is sent as an empty string.
                _Parametro = cmd.Parameters.Add("?CodCliente", MySqlDbType.String, 20)
                _Parametro.Value = CodCliente

                ' A failure here, such as a duplicate key, jumps to the Catch block before the
                ' commit runs.
                cmd.ExecuteNonQuery()
                If _tran Is Nothing Then
                    transa.Commit()
                End If

            Catch ex As Exception
                ' The rollback is skipped for a caller-owned transaction, so after this exception
                ' that transaction is still open and the caller decides its fate.
                If _tran Is Nothing Then
                    transa.Rollback()
                End If

                Throw New Exception(ex.Message)
            End Try
            ' This runs only when no exception was thrown. It overwrites the CodCliente that was
            ' just sent with the id value the driver reports, and the same number is returned.
            CodCliente = CStr(cmd.LastInsertedId)
            Retorno = CInt(cmd.LastInsertedId)

        End Using

        Return Retorno
    End Function
    ''' <summary>
    ''' Writes every column except CodCliente to the row whose CodCliente matches this object's
    ''' value. The blank-to-NULL rules and the transaction handling are the same as in Insert.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean

        Dim _Parametro As New MySqlParameter
        Dim transa As MySqlTransaction

        Using cmd As New MySqlCommand

            If _Conexion.State <> ConnectionState.Open Then
                _Conexion.Open()
            End If

            If _tran Is Nothing Then
                transa = _Conexion.BeginTransaction()
            Else
                transa = _tran
            End If

            cmd.Transaction = transa
            cmd.Connection = _Conexion

            Try

                ' CodCliente appears only in the WHERE clause, so this method cannot change a
                ' row's key. The row is found by the object's current CodCliente.
                cmd.CommandText = "UPDATE nuevocliente SET Cuit=?Cuit,apellido=?apellido,nombre=?nombre,Casado=?Casado,sexo=?sexo,domicilio=?domicilio,FechaNac=?FechaNac,dni=?dni,mail=?mail,obs=?obs,localidadID=?localidadID,PreFijo=?PreFijo,Telefonos=?Telefonos,AreaMovil=?AreaMovil,TelMovil=?TelMovil,iva=?iva WHERE CodCliente=?CodCliente"

                _Parametro = cmd.Parameters.Add("?Cuit", MySqlDbType.VarChar, 255)
                If Cuit = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Cuit
                End If

                _Parametro = cmd.Parameters.Add("?apellido", MySqlDbType.VarChar, 255)
                If apellido = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = apellido
                End If

                _Parametro = cmd.Parameters.Add("?nombre", MySqlDbType.VarChar, 255)
                If nombre = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = nombre
                End If

                _Parametro = cmd.Parameters.Add("?Casado", MySqlDbType.VarChar, 255)
                If Casado = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Casado
                End If

                _Parametro = cmd.Parameters.Add("?sexo", MySqlDbType.VarChar, 255)
                If sexo = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = sexo
                End If

                _Parametro = cmd.Parameters.Add("?domicilio", MySqlDbType.VarChar, 255)
                If domicilio = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = domicilio
                End If

                _Parametro = cmd.Parameters.Add("?FechaNac", MySqlDbType.Date, 0)
                If FechaNac = CDate("1900-01-01 00:00:00") Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = FechaNac
                End If

                _Parametro = cmd.Parameters.Add("?dni", MySqlDbType.VarChar, 255)
                If dni = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = dni
                End If

                _Parametro = cmd.Parameters.Add("?mail", MySqlDbType.VarChar, 255)
                If mail = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = mail
                End If

                _Parametro = cmd.Parameters.Add("?obs", MySqlDbType.VarChar, 255)
                If obs = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = obs
                End If

                _Parametro = cmd.Parameters.Add("?localidadID", MySqlDbType.VarChar, 255)
                If localidadID = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = localidadID
                End If

                _Parametro = cmd.Parameters.Add("?PreFijo", MySqlDbType.VarChar, 255)
                If PreFijo = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = PreFijo
                End If

                _Parametro = cmd.Parameters.Add("?Telefonos", MySqlDbType.VarChar, 255)
                If Telefonos = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Telefonos
                End If

                _Parametro = cmd.Parameters.Add("?AreaMovil", MySqlDbType.VarChar, 255)
                If AreaMovil = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = AreaMovil
                End If

                _Parametro = cmd.Parameters.Add("?TelMovil", MySqlDbType.VarChar, 255)
                If TelMovil = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = TelMovil
                End If

                _Parametro = cmd.Parameters.Add("?iva", MySqlDbType.VarChar, 255)
                If iva = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = iva
                End If

                _Parametro = cmd.Parameters.Add("?CodCliente", MySqlDbType.String, 20)
                _Parametro.Value = CodCliente

                ' ExecuteNonQuery's affected-row count is not checked, so an update that matches
                ' no row still commits and succeeds.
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
        End Using

        ' True is returned whenever no exception occurred, whether or not any row was changed.
        ' Failures are reported only by the exception thrown above.
        Return True
    End Function

    ''' <summary>
    ''' Inserts the row, or, when the insert hits an existing key, updates that row instead, all in
    ''' one statement. It uses the same parameter binding and transaction handling as Insert, and
    ''' returns the driver's last inserted id.
    ''' </summary>
    Public Function InsertUpdate(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32

        Dim Retorno As Int32 = -1
        Dim _Parametro As New MySqlParameter
        Dim transa As MySqlTransaction
        Using cmd As New MySqlCommand

            If _Conexion.State <> ConnectionState.Open Then
                _Conexion.Open()
            End If

            If _tran Is Nothing Then
                transa = _Conexion.BeginTransaction()
            Else
                transa = _tran
            End If

            cmd.Transaction = transa
            cmd.Connection = _Conexion

            Try

                ' The ON DUPLICATE KEY UPDATE part reuses the same named parameters as the VALUES
                ' list, so each value is bound only once. CodCliente is left out of the update
                ' list, so an existing row keeps its key.
                cmd.CommandText = "INSERT INTO nuevocliente (Cuit,apellido,nombre,Casado,sexo,domicilio,FechaNac,dni,mail,obs,localidadID,PreFijo,Telefonos,AreaMovil,TelMovil,iva,CodCliente) VALUES (?Cuit,?apellido,?nombre,?Casado,?sexo,?domicilio,?FechaNac,?dni,?mail,?obs,?localidadID,?PreFijo,?Telefonos,?AreaMovil,?TelMovil,?iva,?CodCliente)" & vbCrLf &
                    " ON DUPLICATE KEY UPDATE Cuit=?Cuit,apellido=?apellido,nombre=?nombre,Casado=?Casado,sexo=?sexo,domicilio=?domicilio,FechaNac=?FechaNac,dni=?dni,mail=?mail,obs=?obs,localidadID=?localidadID,PreFijo=?PreFijo,Telefonos=?Telefonos,AreaMovil=?AreaMovil,TelMovil=?TelMovil,iva=?iva"

                _Parametro = cmd.Parameters.Add("?Cuit", MySqlDbType.VarChar, 255)
                If Cuit = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Cuit
                End If

                _Parametro = cmd.Parameters.Add("?apellido", MySqlDbType.VarChar, 255)
                If apellido = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = apellido
                End If

                _Parametro = cmd.Parameters.Add("?nombre", MySqlDbType.VarChar, 255)
                If nombre = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = nombre
                End If

                _Parametro = cmd.Parameters.Add("?Casado", MySqlDbType.VarChar, 255)
                If Casado = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Casado
                End If

                _Parametro = cmd.Parameters.Add("?sexo", MySqlDbType.VarChar, 255)
                If sexo = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = sexo
                End If

                _Parametro = cmd.Parameters.Add("?domicilio", MySqlDbType.VarChar, 255)
                If domicilio = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = domicilio
                End If

                _Parametro = cmd.Parameters.Add("?FechaNac", MySqlDbType.Date, 0)
                If FechaNac = CDate("1900-01-01 00:00:00") Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = FechaNac
                End If

                _Parametro = cmd.Parameters.Add("?dni", MySqlDbType.VarChar, 255)
                If dni = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = dni
                End If

                _Parametro = cmd.Parameters.Add("?mail", MySqlDbType.VarChar, 255)
                If mail = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = mail
                End If

                _Parametro = cmd.Parameters.Add("?obs", MySqlDbType.VarChar, 255)
                If obs = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = obs
                End If

                _Parametro = cmd.Parameters.Add("?localidadID", MySqlDbType.VarChar, 255)
                If localidadID = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = localidadID
                End If

                _Parametro = cmd.Parameters.Add("?PreFijo", MySqlDbType.VarChar, 255)
                If PreFijo = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = PreFijo
                End If

                _Parametro = cmd.Parameters.Add("?Telefonos", MySqlDbType.VarChar, 255)
                If Telefonos = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = Telefonos
                End If

                _Parametro = cmd.Parameters.Add("?AreaMovil", MySqlDbType.VarChar, 255)
                If AreaMovil = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = AreaMovil
                End If

                _Parametro = cmd.Parameters.Add("?TelMovil", MySqlDbType.VarChar, 255)
                If TelMovil = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = TelMovil
                End If

                _Parametro = cmd.Parameters.Add("?iva", MySqlDbType.VarChar, 255)
                If iva = "" Then
                    _Parametro.Value = DBNull.Value
                Else
                    _Parametro.Value = iva
                End If

                ' CodCliente is sent as is. Whether the statement inserts or updates depends on
                ' whether this value, or any other unique key in the row, already exists in the
                ' table.
                _Parametro = cmd.Parameters.Add("?CodCliente", MySqlDbType.String, 20)
                _Parametro.Value = CodCliente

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

            ' CodCliente is replaced only when the reported id is positive. For example, a
            ' reported 57 sets CodCliente to "57", while 0 leaves the value the caller supplied.
            If cmd.LastInsertedId > 0 Then
                CodCliente = CStr(cmd.LastInsertedId)
            End If

            ' The id is returned even when it is not positive, so a zero or negative result does
            ' not by itself mean the statement failed. Failures throw instead.
            Retorno = CInt(cmd.LastInsertedId)

        End Using

        Return Retorno

    End Function

    ''' <summary>
    ''' Removes the row whose CodCliente equals this object's value. The object's properties are
    ''' left unchanged afterwards, and the transaction rules are the same as in Insert.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean

        Dim _Parametro As New MySqlParameter
        Dim transa As MySqlTransaction
        Using cmd As New MySqlCommand

            If _Conexion.State <> ConnectionState.Open Then
                _Conexion.Open()
            End If

            If _tran Is Nothing Then
                transa = _Conexion.BeginTransaction()
            Else
                transa = _tran
            End If

            cmd.Transaction = transa

            cmd.Connection = _Conexion

            Try
                cmd.CommandText = "DELETE FROM nuevocliente WHERE CodCliente=?CodCliente"

                ' The key is bound the same way as in the other write methods, as a string of size
                ' 20, so an empty CodCliente matches only rows whose key is an empty string.
                cmd.Parameters.Add("?CodCliente", MySqlDbType.String, 20).Value = CodCliente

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
        End Using

        ' As in Update, True is returned even when no row matched. Only an exception signals
        ' failure.
        Return True
    End Function

#End Region

End Class
