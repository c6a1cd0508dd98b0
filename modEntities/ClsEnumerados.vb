''' <summary>
''' Every row of each geography table, read through the session's connection on first use and
''' again after the list is set to Nothing.
''' </summary>
Public Class ClsEnumerados

    ''' <summary>
    ''' Shared by every caller in the process, so a list read once stays until someone sets it to
    ''' Nothing, even if the tables change meanwhile.
    ''' </summary>
    Public Shared ReadOnly Property Instancia As New ClsEnumerados

    Private _Paises As List(Of pais)
    Private _Provincias As List(Of provincia)
    Private _Localidades As List(Of localidad)

    Public Property Paises As List(Of pais)
        Get
            If _Paises Is Nothing Then
                ' Reads through whatever session ClsVariablesSesion.Instancia holds at this first
                ' read; switching sessions later does not reload a list already filled.
                _Paises = pais.FillList(ClsVariablesSesion.Instancia.Conexion)
            End If
            Return _Paises
        End Get
        Set(value As List(Of pais))
            ' Setting Nothing is how a caller forces the next read to query the table again.
            _Paises = value
        End Set
    End Property

    Public Property Provincias As List(Of provincia)
        Get
            If _Provincias Is Nothing Then
                _Provincias = provincia.FillList(ClsVariablesSesion.Instancia.Conexion)
            End If
            Return _Provincias
        End Get
        Set(value As List(Of provincia))
            _Provincias = value
        End Set
    End Property

    Public Property Localidades As List(Of localidad)
        Get
            If _Localidades Is Nothing Then
                _Localidades = localidad.FillList(ClsVariablesSesion.Instancia.Conexion)
            End If
            Return _Localidades
        End Get
        Set(value As List(Of localidad))
            _Localidades = value
        End Set
    End Property

End Class
