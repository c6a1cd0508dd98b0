Imports modEntities
Imports MySql.Data.MySqlClient

''' <summary>
''' The locality picker and the client record, as the README's example joins them.
''' </summary>
Public Class ClienteTests

    ''' <summary>
    ''' Returns a dialog already shown on the session Reiniciar gives; each test disposes it through
    ''' Using.
    ''' </summary>
    Private Function Dialogo() As DlgLocalidad
        ' As in the example, only the session handed to the dialog reaches the data layer.
        Dim Sesion = Reiniciar()
        ' Clearing the global first leaves the dialog's constructor as the only thing that can set
        ' it again; D3 later reads Instancia.Conexion and relies on that.
        ClsVariablesSesion.Instancia = Nothing
        Dim Dlg As New DlgLocalidad(Sesion)
        Dlg.Show()
        ' Processes pending window messages before the test reads or drives the dialog's controls.
        Application.DoEvents()
        Return Dlg
    End Function

    ''' <summary>
    ''' Sets the search text and the province filter, then clicks search, so the grid reflects both
    ''' at once; Provincia is matched against the combo's SelectedValue.
    ''' </summary>
    Private Sub Buscar(Dlg As DlgLocalidad, Nombre As String, Provincia As Integer)
        Dim Barra = Ctl(Of ToolStrip)(Dlg, "ToolStrip1")
        Barra.Items("txtNombre").Text = Nombre
        Ctl(Of ComboBox)(Dlg, "cbxProvincia").SelectedValue = Provincia
        Barra.Items("btnBuscar").PerformClick()
    End Sub

    <Fact>
    Public Sub D1_ListaLasProvincias()
        Using Dlg = Dialogo()
            Dim Combo = Ctl(Of ComboBox)(Dlg, "cbxProvincia")
            ' Expects the provinces in name order, as the combo's display text shows them.
            Assert.Equal("Buenos Aires|Córdoba|Santiago", String.Join("|", Combo.Items.Cast(Of Object).Select(Function(p) Combo.GetItemText(p))))
        End Using
    End Sub

    <Fact>
    Public Sub D2_BuscaPorNombreEnLaProvincia()
        Using Dlg = Dialogo()
            ' Text can be set on a zero-width box, so the width is checked apart from the search
            ' below.
            Assert.True(Ctl(Of ToolStrip)(Dlg, "ToolStrip1").Items("txtNombre").Width > 0)
            ' The test expects a substring match regardless of case: "plata" finds "La Plata" and
            ' "Mar del Plata" in province 1.
            Buscar(Dlg, "plata", 1)
            Assert.Equal("La Plata,1900,Buenos Aires|Mar del Plata,7600,Buenos Aires", Filas(Dlg, "dgvLocalidad"))
            ' The same text in province 2 finds nothing, so the province filter is applied and not
            ' only the name.
            Buscar(Dlg, "plata", 2)
            Assert.Equal("", Filas(Dlg, "dgvLocalidad"))
        End Using
    End Sub

    <Fact>
    Public Sub D3_AceptarDevuelveLaLocalidadYElEjemploGuardaElCliente()
        Using Dlg = Dialogo()
            ' With an empty result, OK must not close the dialog, since nothing is selected to
            ' return.
            Buscar(Dlg, "nada", 1)
            Ctl(Of Button)(Dlg, "OK_Button").PerformClick()
            Assert.True(Dlg.Visible)
            Buscar(Dlg, "plata", 1)
            ' The second row is Mar del Plata, locality id 2, which the saved client must carry as
            ' localidadID.
            Elegir(Dlg, "dgvLocalidad", 1)
            Ctl(Of Button)(Dlg, "OK_Button").PerformClick()
            Assert.Equal(DialogResult.OK, Dlg.DialogResult)
            ' Dlg.Tag holds the chosen localidad that GuardarCliente reads; the first client on
            ' the reset table gets code 1.
            Assert.Equal(1, Ejemplo.Ejemplo.GuardarCliente(Dlg.Tag, "Pérez", "Juan", ClsVariablesSesion.Instancia.Conexion))
            Assert.Equal("Pérez/Juan/2", Ejecutar("SELECT CONCAT_WS('/',apellido,nombre,localidadID) FROM nuevocliente WHERE CodCliente=1"))
        End Using
        Using Dlg = Dialogo()
            ' A second dialog checks that Cancel yields DialogResult.Cancel, the result on which
            ' Ejemplo.Main stops without saving.
            Ctl(Of Button)(Dlg, "Cancel_Button").PerformClick()
            Assert.Equal(DialogResult.Cancel, Dlg.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub C1_InsertGuardaVaciosComoNullYDevuelveElCodigo()
        Dim Con = Reiniciar().Conexion
        Dim Cliente As New nuevocliente With {.apellido = "Pérez"}
        ' Insert returns the new code and also stores it, as text, in CodCliente.
        Assert.Equal(1, Cliente.Insert(Con))
        Assert.Equal("1", Cliente.CodCliente)
        ' Each write opens a closed connection.
        Con.Close()
        ' A client with every field unset still inserts and gets the next code, 2.
        Assert.Equal(2, New nuevocliente().Insert(Con))
        ' Expects the first row to keep its surname and to hold NULL, not empty text or a default
        ' date, in Cuit and FechaNac.
        Assert.Equal(1L, Ejecutar("SELECT COUNT(*) FROM nuevocliente WHERE CodCliente=1 AND apellido=?a AND Cuit IS NULL AND FechaNac IS NULL", "Pérez"))
    End Sub

    <Fact>
    Public Sub C2_FillListDevuelveCadaFilaConNullComoVacio()
        Dim Con = Reiniciar().Conexion
        Ejecutar("INSERT INTO nuevocliente (apellido,FechaNac) VALUES (?a,?b)", "Pérez", New Date(1980, 5, 17))
        ' A row with a NULL surname and a NULL FechaNac checks how FillList reads NULLs.
        Ejecutar("INSERT INTO nuevocliente (apellido) VALUES (NULL)")
        Dim Lista = nuevocliente.FillList(Con)
        ' NULL comes back as an empty surname and, for the date, 1900-01-01; the rows come in code
        ' order.
        Assert.Equal("1/Pérez/1980-05-17|2//1900-01-01", String.Join("|", Lista.Select(Function(c) c.CodCliente & "/" & c.apellido & "/" & c.FechaNac.ToString("yyyy-MM-dd"))))
    End Sub

    <Fact>
    Public Sub C3_FillBynuevoclienteCargaLaFilaOLaDejaComoEstaba()
        Dim Con = Reiniciar().Conexion
        Ejecutar("INSERT INTO nuevocliente (apellido,dni) VALUES (?a,?b)", "Pérez", "123")
        Dim Cliente As New nuevocliente
        Cliente.FillBynuevocliente(1, Con)
        Assert.Equal("1/Pérez/123", Cliente.CodCliente & "/" & Cliente.apellido & "/" & Cliente.dni)
        ' An unknown code leaves every field as it was rather than clearing the object.
        Cliente.FillBynuevocliente(99, Con)
        Assert.Equal("1/Pérez/123", Cliente.CodCliente & "/" & Cliente.apellido & "/" & Cliente.dni)
    End Sub

    <Fact>
    Public Sub C4_UpdateEscribeLosValoresEnEsaFila()
        Dim Con = Reiniciar().Conexion
        Ejecutar("INSERT INTO nuevocliente (apellido,dni) VALUES (?a,?b)", "Pérez", "123")
        Ejecutar("INSERT INTO nuevocliente (apellido) VALUES (?a)", "Gómez")
        ' dni is left unset here, and the expected 1 from "dni IS NULL" shows that Update
        ' overwrites 123 with NULL instead of keeping it.
        Dim Cliente As New nuevocliente With {.CodCliente = "1", .apellido = "Pérez Díaz", .FechaNac = New Date(1980, 5, 17)}
        Con.Close()
        Assert.True(Cliente.Update(Con))
        Assert.Equal("Pérez Díaz/1980-05-17/1", Ejecutar("SELECT CONCAT_WS('/',apellido,FechaNac,dni IS NULL) FROM nuevocliente WHERE CodCliente=1"))
        ' Row 2 must be untouched: the write targets only CodCliente 1.
        Assert.Equal("Gómez", Ejecutar("SELECT apellido FROM nuevocliente WHERE CodCliente=2"))
    End Sub

    <Fact>
    Public Sub C5_InsertUpdateAgregaOActualiza()
        Dim Con = Reiniciar().Conexion
        Dim Cliente As New nuevocliente With {.apellido = "Pérez"}
        ' With no code yet, InsertUpdate inserts and fills CodCliente.
        Assert.Equal(1, Cliente.InsertUpdate(Con))
        Assert.Equal("1", Cliente.CodCliente)
        Cliente.apellido = "Gómez"
        Con.Close()
        ' Now that the code is set, the same call must update that row instead of adding a second
        ' one.
        Cliente.InsertUpdate(Con)
        Assert.Equal("1/Gómez", Ejecutar("SELECT GROUP_CONCAT(CONCAT_WS('/',CodCliente,apellido)) FROM nuevocliente"))
    End Sub

    <Fact>
    Public Sub C6_DeleteBorraEsaFila()
        Dim Con = Reiniciar().Conexion
        Ejecutar("INSERT INTO nuevocliente (apellido) VALUES (?a),(?b)", "Pérez", "Gómez")
        Con.Close()
        ' Delete needs only the code; the other row must survive.
        Assert.True(New nuevocliente With {.CodCliente = "1"}.Delete(Con))
        Assert.Equal("2", Ejecutar("SELECT GROUP_CONCAT(CodCliente) FROM nuevocliente"))
    End Sub

    <Fact>
    Public Sub C7_CloneEsUnaCopiaIndependiente()
        Dim Cliente As New nuevocliente With {.apellido = "Pérez", .CodCliente = "7", .EstadoFila = "U"c}
        ' Changing the copy must leave the original's surname, code and row state as they were,
        ' while the copy keeps the same code and state.
        Dim Copia = Cliente.Clone()
        Copia.apellido = "Gómez"
        Assert.Equal("Pérez/7/U", Cliente.apellido & "/" & Cliente.CodCliente & "/" & Cliente.EstadoFila)
        Assert.Equal("Gómez/7/U", Copia.apellido & "/" & Copia.CodCliente & "/" & Copia.EstadoFila)
    End Sub

    <Fact>
    Public Sub ConTransaccionDelLlamadorNadaSeConfirma()
        Dim Con = Reiniciar().Conexion
        Ejecutar("INSERT INTO nuevocliente (apellido) VALUES (?a)", "Gómez")
        ' Every write below is given the caller's transaction, so none of them may commit on its
        ' own.
        Dim Tran = Con.BeginTransaction()
        Dim Cliente As New nuevocliente With {.apellido = "Pérez"}
        Cliente.Insert(Con, Tran)
        Cliente.Update(Con, Tran)
        Cliente.InsertUpdate(Con, Tran)
        Call New nuevocliente With {.CodCliente = "1"}.Delete(Con, Tran)
        ' After the rollback only the row inserted before the transaction remains, so no write
        ' committed.
        Tran.Rollback()
        Assert.Equal("1/Gómez", Ejecutar("SELECT GROUP_CONCAT(CONCAT_WS('/',CodCliente,apellido)) FROM nuevocliente"))
    End Sub

    <Fact>
    Public Sub UnaEscrituraFallidaLanzaExceptionYDeshaceSuTransaccion()
        Dim Con = Reiniciar().Conexion
        Ejecutar("INSERT INTO nuevocliente (apellido) VALUES (?a)", "Gómez")
        ' Inserting code 1 again clashes with the existing row; Assert.Throws matches the exact
        ' type, so the failure must surface as a plain Exception.
        Assert.Throws(Of Exception)(Function() New nuevocliente With {.CodCliente = "1"}.Insert(Con))
        ' MySql.Data refuses a nested transaction, so beginning one here succeeds only if the
        ' failed write ended its own transaction.
        Con.BeginTransaction().Rollback()
        ' Still one row: the failed insert added nothing.
        Assert.Equal(1L, Ejecutar("SELECT COUNT(*) FROM nuevocliente"))
    End Sub

End Class
