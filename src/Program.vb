Imports System.Configuration
Imports modEntities

''' <summary>
''' The start of the geography window.
''' </summary>
Public Module Program

    ''' <summary>
    ''' The session on the database of the "geografia" connection string in the running program's
    ''' config file.
    ''' </summary>
    Public Function CrearSesion() As ClsVariablesSesion
        Return New ClsVariablesSesion(ConfigurationManager.ConnectionStrings("geografia").ConnectionString)
    End Function

    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmGeografia(CrearSesion()))
    End Sub

End Module
