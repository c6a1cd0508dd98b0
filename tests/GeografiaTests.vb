''' <summary>
''' The jobs of the geography window, G1 to G13, driven through its controls.
''' </summary>
Public Class GeografiaTests

    <Fact>
    Public Sub G1_AbreConElEstiloYListaLosPaises()
        ' Each test opens its own window and disposes it; the expected counts assume the same four
        ' countries at the start.
        Using F = Abrir()
            Assert.Equal("Administrar Paises, Provincias y Localidades", F.Text)
            Assert.Equal("Argentina|Chile|Costa Rica|Puerto Rico", Filas(F, "dgvPais"))
            ' These are ClsEstilo.AplicarEstilo's colours, so the window must apply the style when
            ' it opens.
            Assert.Equal(Color.FromArgb(48, 48, 48), F.BackColor)
            Dim Grilla = Ctl(Of DataGridView)(F, "dgvPais")
            Assert.Equal(Color.FromArgb(84, 84, 84), Grilla.BackgroundColor)
            Assert.Equal(Color.FromArgb(240, 204, 0), Grilla.DefaultCellStyle.SelectionForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub G2_ListaProvinciasYLocalidadesDeLoElegido()
        Using F = Abrir()
            Elegir(F, "dgvPais", 0)
            Assert.Equal("Buenos Aires|Córdoba", Filas(F, "dgvProvincia"))
            Elegir(F, "dgvProvincia", 0)
            Assert.Equal("La Plata,1900,True|Mar del Plata,7600,False", Filas(F, "dgvLocalidad"))
            ' From a lower row to shorter lists.
            Elegir(F, "dgvLocalidad", 1)
            ' Row 1 of the localities is current when the province changes to one with a single
            ' locality, so the grid must take a shorter list without throwing.
            Elegir(F, "dgvProvincia", 1)
            Assert.Equal("Villa María,5900,False", Filas(F, "dgvLocalidad"))
            ' Chile, second by name, has only Santiago; again a shorter list replaces a longer
            ' one.
            Elegir(F, "dgvPais", 1)
            Assert.Equal("Santiago", Filas(F, "dgvProvincia"))
        End Using
    End Sub

    <Fact>
    Public Sub G3_BuscaPaisesPorPalabras()
        Using F = Abrir()
            ' The last row is selected before a filter that leaves one row, so the position must
            ' not end past the list.
            Elegir(F, "dgvPais", 3)
            ' Words must match in any order and case, so "rica COSTA" keeps Costa Rica only.
            Escribir(F, "tbxBuscarPais", "rica COSTA")
            Assert.Equal("Costa Rica", Filas(F, "dgvPais"))
            ' An empty box restores the full list.
            Escribir(F, "tbxBuscarPais", "")
            Assert.Equal("Argentina|Chile|Costa Rica|Puerto Rico", Filas(F, "dgvPais"))
        End Using
    End Sub

    <Fact>
    Public Sub G4_BuscaProvinciasDelPais()
        Using F = Abrir()
            Elegir(F, "dgvPais", 0)
            ' The search covers only the chosen country's provinces; "aires" drops Córdoba.
            Escribir(F, "tbxbuscarprov", "aires")
            Assert.Equal("Buenos Aires", Filas(F, "dgvProvincia"))
        End Using
    End Sub

    <Fact>
    Public Sub G5_BuscaLocalidadesPorSubcadena()
        Using F = Abrir()
            Elegir(F, "dgvProvincia", 0)
            ' "L PL" is matched as one piece, blank included: it occurs in "Mar del Plata" ("deL
            ' PLata") but not in "La Plata".
            Escribir(F, "tbxbuscarlocalidad", "L PL")
            Assert.Equal("Mar del Plata,7600,False", Filas(F, "dgvLocalidad"))
        End Using
    End Sub

    <Fact>
    Public Sub G6_NuevoPaisConProvinciaYLocalidad()
        Using F = Abrir()
            ' After Nuevo, one save must create a country, a province under it and a locality
            ' under that.
            Pulsar(F, "tsbtnNuevo")
            Escribir(F, "tbxPais", "Perú")
            Escribir(F, "tbxProvincia", "Lima")
            Escribir(F, "tbxLocalidad", "Miraflores")
            Escribir(F, "tbxcp", "15074")
            Ctl(Of CheckBox)(F, "chbxCapital").Checked = True
            Pulsar(F, "tsbtnGuardar")
            ' Joins from the locality back to the country to check that each row was written under
            ' its new parent's id; a checked capital is stored as 1.
            Assert.Equal("Perú/Lima/Miraflores/15074/1", Ejecutar("SELECT CONCAT_WS('/',p.nombre,v.nombre,l.nombre,l.cp,l.capital) FROM localidad l JOIN provincia v ON v.id=l.provincia_id JOIN pais p ON p.id=v.pais_id WHERE l.nombre=?a", "Miraflores"))
            ' Exactly one country added: the four plus Perú.
            Assert.Equal(5L, Ejecutar("SELECT COUNT(*) FROM pais"))
            Assert.Contains("Perú", Filas(F, "dgvPais"))
        End Using
    End Sub

    <Fact>
    Public Sub G6_GuardarSinNombreDePaisNoGuardaNada()
        Using F = Abrir()
            Pulsar(F, "tsbtnNuevo")
            Escribir(F, "tbxProvincia", "Lima")
            ' Without a country name nothing is saved, not even the province that was typed.
            Pulsar(F, "tsbtnGuardar")
            Assert.Equal(4L, Ejecutar("SELECT COUNT(*) FROM pais"))
            Assert.Equal(3L, Ejecutar("SELECT COUNT(*) FROM provincia"))
        End Using
    End Sub

    <Fact>
    Public Sub G7_AgregaProvinciaAlPais()
        Using F = Abrir()
            Elegir(F, "dgvPais", 1)
            ' The countries grid's menu item adds a province to the selected country, Chile, id 2.
            Menu(F, "dgvPais", "AñadirProvinciaestadoAEstaPaisToolStripMenuItem")
            Escribir(F, "tbxProvincia", "Valparaíso")
            Pulsar(F, "tsbtnGuardar")
            Assert.Equal("Santiago,Valparaíso", Ejecutar("SELECT GROUP_CONCAT(nombre ORDER BY id) FROM provincia WHERE pais_id=2"))
            ' Selecting Chile again must list Valparaíso too, so the saved province reaches the
            ' list the grid reads.
            Elegir(F, "dgvPais", 1)
            Assert.Equal("Santiago|Valparaíso", Filas(F, "dgvProvincia"))
        End Using
    End Sub

    <Fact>
    Public Sub G8_AgregaLocalidadALaProvincia()
        Using F = Abrir()
            Elegir(F, "dgvProvincia", 1)
            Menu(F, "dgvProvincia", "AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem")
            Escribir(F, "tbxLocalidad", "Río Cuarto")
            Escribir(F, "tbxcp", "5800")
            Pulsar(F, "tsbtnGuardar")
            ' The new locality goes under Córdoba, id 2, after Villa María, with an unchecked
            ' capital stored as 0.
            Assert.Equal("Villa María/5900/0,Río Cuarto/5800/0", Ejecutar("SELECT GROUP_CONCAT(CONCAT_WS('/',nombre,cp,capital) ORDER BY id) FROM localidad WHERE provincia_id=2"))
        End Using
    End Sub

    <Fact>
    Public Sub G9_RenombraElPais()
        Using F = Abrir()
            Elegir(F, "dgvPais", 1)
            ' Renaming must update row 2 in place, so the count of countries stays four.
            Menu(F, "dgvPais", "ModificarToolStripMenuItem1")
            Escribir(F, "tbxPais", "República de Chile")
            Pulsar(F, "tsbtnGuardar")
            Assert.Equal("República de Chile", Ejecutar("SELECT nombre FROM pais WHERE id=2"))
            Assert.Equal(4L, Ejecutar("SELECT COUNT(*) FROM pais"))
            Assert.Contains("República de Chile", Filas(F, "dgvPais"))
        End Using
    End Sub

    <Fact>
    Public Sub G10_RenombraLaProvincia()
        Using F = Abrir()
            Elegir(F, "dgvProvincia", 1)
            Menu(F, "dgvProvincia", "ModificarProvinciaToolStripMenuItem")
            Escribir(F, "tbxProvincia", "Córdoba Centro")
            Pulsar(F, "tsbtnGuardar")
            Assert.Equal("Córdoba Centro/1", Ejecutar("SELECT CONCAT_WS('/',nombre,pais_id) FROM provincia WHERE id=2"))
            Assert.Equal("Buenos Aires|Córdoba Centro", Filas(F, "dgvProvincia"))
            ' With no province listed, the one left from another country is not renamed.
            Elegir(F, "dgvPais", 2)
            Menu(F, "dgvProvincia", "ModificarProvinciaToolStripMenuItem")
            Escribir(F, "tbxProvincia", "San José")
            Pulsar(F, "tsbtnGuardar")
            ' All three provinces keep their names and countries, including Córdoba Centro from
            ' the edit above; San José is written nowhere.
            Assert.Equal("Buenos Aires/1,Córdoba Centro/1,Santiago/2", Ejecutar("SELECT GROUP_CONCAT(CONCAT_WS('/',nombre,pais_id) ORDER BY id) FROM provincia"))
        End Using
    End Sub

    <Fact>
    Public Sub G11_ModificaLaLocalidad()
        Using F = Abrir()
            ' On opening, the grid lists La Plata and Mar del Plata, so row 1 is Mar del Plata, id
            ' 2.
            Elegir(F, "dgvLocalidad", 1)
            Menu(F, "dgvLocalidad", "ModificarToolStripMenuItem")
            Escribir(F, "tbxLocalidad", "Mar del Plata Centro")
            Escribir(F, "tbxcp", "7601")
            Ctl(Of CheckBox)(F, "chbxCapital").Checked = True
            Pulsar(F, "tsbtnGuardar")
            ' Name, postcode and capital change while provincia_id stays 1.
            Assert.Equal("Mar del Plata Centro/7601/1/1", Ejecutar("SELECT CONCAT_WS('/',nombre,cp,capital,provincia_id) FROM localidad WHERE id=2"))
            Assert.Equal("La Plata,1900,True|Mar del Plata Centro,7601,True", Filas(F, "dgvLocalidad"))
            ' With no locality listed, the one modified before is not overwritten.
            Elegir(F, "dgvPais", 1)
            Menu(F, "dgvLocalidad", "ModificarToolStripMenuItem")
            Escribir(F, "tbxLocalidad", "Ñuñoa")
            Pulsar(F, "tsbtnGuardar")
            ' Row 2 keeps every value written above.
            Assert.Equal("Mar del Plata Centro/7601/1/1", Ejecutar("SELECT CONCAT_WS('/',nombre,cp,capital,provincia_id) FROM localidad WHERE id=2"))
        End Using
    End Sub

    <Fact>
    Public Sub G12_EliminaLaLocalidad()
        Using F = Abrir()
            Elegir(F, "dgvLocalidad", 0)
            ' Deleting takes effect from the menu at once, without Guardar, and the grid drops the
            ' row.
            Menu(F, "dgvLocalidad", "EliminarToolStripMenuItem")
            Assert.Equal(0L, Ejecutar("SELECT COUNT(*) FROM localidad WHERE id=1"))
            Assert.Equal("Mar del Plata,7600,False", Filas(F, "dgvLocalidad"))
        End Using
    End Sub

    <Fact>
    Public Sub G13_CancelarLimpiaYNoGuarda()
        Using F = Abrir()
            Pulsar(F, "tsbtnNuevo")
            Escribir(F, "tbxPais", "Brasil")
            Pulsar(F, "tsbtnCancelar")
            ' Cancel must clear the edit boxes and leave the countries grid usable.
            Assert.Equal("", Ctl(Of TextBox)(F, "tbxPais").Text)
            Assert.True(Ctl(Of DataGridView)(F, "dgvPais").Enabled)
            Assert.Equal(4L, Ejecutar("SELECT COUNT(*) FROM pais"))
            ' The cancelled edit is not stored by the next save either.
            Elegir(F, "dgvPais", 0)
            Menu(F, "dgvPais", "AñadirProvinciaestadoAEstaPaisToolStripMenuItem")
            Escribir(F, "tbxProvincia", "Valparaíso")
            Pulsar(F, "tsbtnGuardar")
            ' Brasil must not appear, so the cancelled new-country edit leaves nothing pending for
            ' this save.
            Assert.Equal("Argentina,Chile,Costa Rica,Puerto Rico", Ejecutar("SELECT GROUP_CONCAT(nombre ORDER BY id) FROM pais"))
            ' Valparaíso goes under Argentina, the country chosen after the cancel.
            Assert.Equal(1L, Ejecutar("SELECT pais_id FROM provincia WHERE nombre=?a", "Valparaíso"))
        End Using
    End Sub

End Class
