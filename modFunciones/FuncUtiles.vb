''' <summary>
''' Small helpers shared by the ERP's forms.
''' </summary>
Public Class FuncUtiles

    ''' <summary>
    ''' True when every word of palabras, split on blanks, occurs in texto, ignoring case, in any
    ''' order. Blank palabras keep every row, so an empty search box shows the whole list.
    ''' </summary>
    Public Shared Function ContienePalabras(ByVal texto As String, ByVal palabras As String) As Boolean
        For Each palabra In palabras.Split(CType(Nothing, Char()), StringSplitOptions.RemoveEmptyEntries)
            If texto.IndexOf(palabra, StringComparison.CurrentCultureIgnoreCase) < 0 Then
                Return False
            End If
        Next
        Return True
    End Function

End Class
