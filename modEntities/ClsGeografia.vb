''' <summary>
''' The geography window's working set: the rows being edited and the list of countries, and the
''' writes that store those rows.
''' </summary>
Public Class ClsGeografia

    Public Property Pais As New pais
    Public Property provincia As New provincia
    Public Property localidad As New localidad
    Public Property lst_paises As List(Of pais)

    Public Sub cargarPaises()
        lst_paises = ClsEnumerados.Instancia.Paises
    End Sub

    Public Sub persistirPais()
        Persistir(Pais)
    End Sub

    Public Sub persistirProvincia()
        Persistir(provincia)
    End Sub

    Public Sub persistirLocalidad()
        Persistir(localidad)
    End Sub

    ''' <summary>
    ''' Writes the row by its EstadoFila, then marks it written, so that a later save does not
    ''' repeat the write.
    ''' </summary>
    Private Sub Persistir(ByVal Fila As ClsFila)
        Dim Conexion = ClsVariablesSesion.Instancia.Conexion
        Select Case Fila.EstadoFila
            Case "N"c
                Fila.Insert(Conexion)
            Case "U"c
                Fila.Update(Conexion)
            Case "D"c
                Fila.Delete(Conexion)
        End Select
        Fila.EstadoFila = Chr(0)
    End Sub

    ''' <summary>
    ''' The localities whose name holds the text, in the province provinciaId (0: in any province),
    ''' with the province's name in v_provincia.
    ''' </summary>
    Public Function FillByLocalidades(ByVal nombre As String, ByVal provinciaId As Integer) As List(Of localidad)
        Return localidad.FillList(ClsVariablesSesion.Instancia.Conexion, nombre, provinciaId)
    End Function

End Class
