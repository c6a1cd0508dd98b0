Imports modEntities
Imports modGeografia
Imports MySql.Data.MySqlClient

''' <summary>
''' A caller's part, as another program of the ERP does it: pick a locality with DlgLocalidad and
''' save a client there with nuevocliente. Arguments: the client's surname and name.
''' </summary>
Public Module Ejemplo

    <STAThread>
    Public Sub Main(ByVal args As String())
        Dim Sesion = Program.CrearSesion()
        Using Dialogo As New DlgLocalidad(Sesion)
            If Dialogo.ShowDialog() <> DialogResult.OK Then
                Console.WriteLine("Cancelado: no se guardó ningún cliente.")
                Return
            End If
            Console.WriteLine("Cliente guardado con el código " & GuardarCliente(Dialogo.Tag, args(0), args(1), Sesion.Conexion))
        End Using
        For Each Cliente In nuevocliente.FillList(Sesion.Conexion)
            Console.WriteLine(Cliente.CodCliente & vbTab & Cliente.apellido & ", " & Cliente.nombre & vbTab & "localidad " & Cliente.localidadID)
        Next
    End Sub

    ''' <summary>
    ''' Saves a new client in the chosen locality and returns the code it got.
    ''' </summary>
    Public Function GuardarCliente(ByVal Localidad As localidad, ByVal apellido As String, ByVal nombre As String, ByVal Conexion As MySqlConnection) As Int32
        Dim Cliente As New nuevocliente With {.apellido = apellido, .nombre = nombre, .localidadID = CStr(Localidad.id)}
        Return Cliente.Insert(Conexion)
    End Function

End Module
