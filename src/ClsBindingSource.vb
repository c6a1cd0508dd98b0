''' <summary>
''' The grids' BindingSource, fitted to Mono: when the list is replaced, Mono's CurrencyManager
''' keeps the old position while the grid rebuilds its rows, and the grid throws when that position
''' is past the end of the new list. The position goes back to the first row before the list is
''' replaced.
''' </summary>
Public Class ClsBindingSource
    Inherits BindingSource

    Public Shadows Property DataSource As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(value As Object)
            If Position > 0 Then
                Position = 0
            End If
            MyBase.DataSource = value
        End Set
    End Property

End Class
