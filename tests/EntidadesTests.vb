Imports modEntities

''' <summary>
''' The rules of the data layer that the window's jobs rest on, and ContienePalabras.
''' </summary>
Public Class EntidadesTests

    <Fact>
    Public Sub PersistirEscribeSegunEstadoFilaYUnaSolaVez()
        Reiniciar()
        Dim Cls As New ClsGeografia With {.Pais = New pais With {.nombre = "Perú", .EstadoFila = "N"c}}
        Cls.persistirPais()
        ' After the four countries the other tests list, the insert's new id, 5, is stored back in
        ' the row.
        Assert.Equal(5, Cls.Pais.id)
        Assert.Equal(Chr(0), Cls.Pais.EstadoFila)
        ' EstadoFila is now Chr(0), so this save matches no case and writes nothing; the count
        ' stays 5.
        Cls.persistirPais()
        Assert.Equal(5L, Ejecutar("SELECT COUNT(*) FROM pais"))
        Cls.Pais.nombre = "Perú Rep"
        Cls.Pais.EstadoFila = "U"c
        Cls.persistirPais()
        Assert.Equal("Perú Rep", Ejecutar("SELECT nombre FROM pais WHERE id=5"))
        ' Delete needs only id and state; the other fields stay at their defaults.
        Cls.localidad = New localidad With {.id = 1, .EstadoFila = "D"c}
        Cls.persistirLocalidad()
        Assert.Equal("2,3", Ejecutar("SELECT GROUP_CONCAT(id ORDER BY id) FROM localidad"))
    End Sub

    <Fact>
    Public Sub LasListasSeLeenDeNuevoTrasNothing()
        Reiniciar()
        Dim Argentina = ClsEnumerados.Instancia.Paises(0)
        ' Argentina, first by name, has two provinces, and that list is now cached on the object.
        Assert.Equal(2, Argentina.Provincias.Count)
        Ejecutar("INSERT INTO provincia (nombre,pais_id) VALUES (?a,1)", "Salta")
        ' Still two: the inserted row is not seen while either cache holds its old list.
        Assert.Equal(2, Argentina.Provincias.Count)
        ' Both caches must be cleared before the read, because clearing only the country's list
        ' would refilter the stale shared list.
        ClsEnumerados.Instancia.Provincias = Nothing
        Argentina.Provincias = Nothing
        Assert.Equal("Buenos Aires|Córdoba|Salta", String.Join("|", Argentina.Provincias.Select(Function(p) p.nombre)))
        ' A new pais has id 0, and no province has pais_id 0, so the filter yields nothing.
        Assert.Empty(New pais().Provincias)
    End Sub

    <Fact>
    Public Sub FillByLocalidadesSinProvinciaBuscaEnTodas()
        Reiniciar()
        ' Province 0 means any province; "A" matches all three localities, returned in name order
        ' with their province names.
        Dim Lista = New ClsGeografia().FillByLocalidades("A", 0)
        Assert.Equal("La Plata/Buenos Aires|Mar del Plata/Buenos Aires|Villa María/Córdoba", String.Join("|", Lista.Select(Function(l) l.nombre & "/" & l.v_provincia)))
    End Sub

    <Fact>
    Public Sub ContienePalabrasPideCadaPalabraEnCualquierOrden()
        Assert.True(modFunciones.FuncUtiles.ContienePalabras("Costa Rica", "rica COSTA"))
        Assert.False(modFunciones.FuncUtiles.ContienePalabras("Costa Rica", "costa pan"))
        ' Only blanks: the split yields no words, so the loop never runs.
        Assert.True(modFunciones.FuncUtiles.ContienePalabras("Costa Rica", "  "))
    End Sub

End Class
