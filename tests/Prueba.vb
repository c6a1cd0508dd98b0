Imports modEntities
Imports modGeografia
Imports MySql.Data.MySqlClient

' The window and the test database are shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: the tests' database emptied and filled with known rows, and the window driven
''' through its controls as a user does.
''' </summary>
Public Module Prueba

    ''' <summary>
    ''' The start's session on a database that holds countries 1 Argentina, 2 Chile, 3 Costa Rica
    ''' and 4 Puerto Rico; provinces 1 Buenos Aires and 2 Córdoba (Argentina), 3 Santiago (Chile);
    ''' localities 1 La Plata (capital) and 2 Mar del Plata (Buenos Aires), 3 Villa María (Córdoba).
    ''' </summary>
    Public Function Reiniciar() As ClsVariablesSesion
        ClsVariablesSesion.Instancia?.Conexion.Close()
        ClsVariablesSesion.Instancia = Program.CrearSesion()
        For Each Tabla In {"pais", "provincia", "localidad", "nuevocliente"}
            Ejecutar("TRUNCATE TABLE " & Tabla)
        Next
        For Each Nombre In {"Argentina", "Chile", "Costa Rica", "Puerto Rico"}
            Ejecutar("INSERT INTO pais (nombre) VALUES (?a)", Nombre)
        Next
        For Each Fila In {({"Buenos Aires", 1}), ({"Córdoba", 1}), ({"Santiago", 2})}
            Ejecutar("INSERT INTO provincia (nombre,pais_id) VALUES (?a,?b)", Fila)
        Next
        For Each Fila In {({"La Plata", "1900", True, 1}), ({"Mar del Plata", "7600", False, 1}), ({"Villa María", "5900", False, 2})}
            Ejecutar("INSERT INTO localidad (nombre,cp,capital,provincia_id) VALUES (?a,?b,?c,?d)", Fila)
        Next
        ClsEnumerados.Instancia.Paises = Nothing
        ClsEnumerados.Instancia.Provincias = Nothing
        ClsEnumerados.Instancia.Localidades = Nothing
        Return ClsVariablesSesion.Instancia
    End Function

    ''' <summary>
    ''' Runs SQL on the tests' database; the values go in as ?a, ?b, ... in order.
    ''' </summary>
    Public Function Ejecutar(Sql As String, ParamArray Valores As Object()) As Object
        Using cmd As New MySqlCommand(Sql, ClsVariablesSesion.Instancia.Conexion)
            For i = 0 To Valores.Length - 1
                cmd.Parameters.AddWithValue("?" & ChrW(AscW("a"c) + i), Valores(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' The window as the start opens it, on the rows of Reiniciar.
    ''' </summary>
    Public Function Abrir() As frmGeografia
        Dim Formulario As New frmGeografia(Reiniciar())
        Formulario.Show()
        Application.DoEvents()
        Return Formulario
    End Function

    Public Function Ctl(Of T As Control)(Formulario As Form, Nombre As String) As T
        Return DirectCast(Formulario.Controls.Find(Nombre, True)(0), T)
    End Function

    Public Sub Escribir(Formulario As Form, Caja As String, Texto As String)
        Ctl(Of TextBox)(Formulario, Caja).Text = Texto
    End Sub

    Public Sub Pulsar(Formulario As Form, Boton As String)
        Ctl(Of ToolStrip)(Formulario, "tsHerramientas").Items(Boton).PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks an item of the grid's right-click menu.
    ''' </summary>
    Public Sub Menu(Formulario As Form, Grilla As String, Item As String)
        Ctl(Of DataGridView)(Formulario, Grilla).ContextMenuStrip.Items(Item).PerformClick()
    End Sub

    Public Sub Elegir(Formulario As Form, Grilla As String, Fila As Integer)
        Dim Dgv = Ctl(Of DataGridView)(Formulario, Grilla)
        Dgv.CurrentCell = Dgv.Rows(Fila).Cells(0)
    End Sub

    ''' <summary>
    ''' What the grid shows: its cells joined by "," and its rows by "|".
    ''' </summary>
    Public Function Filas(Formulario As Form, Grilla As String) As String
        Return String.Join("|", Ctl(Of DataGridView)(Formulario, Grilla).Rows.Cast(Of DataGridViewRow).
                           Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
    End Function

End Module
