Imports modEntities

''' <summary>
''' The ERP's look, the one DlgLocalidad's designer sets by hand: dark backgrounds, white Verdana
''' text, and grids whose selection shows in amber.
''' </summary>
Public Class ClsEstilo

    Public Shared Sub AplicarEstilo(ByVal Formulario As Form, ByVal ClsVar As ClsVariablesSesion)
        Formulario.BackColor = Color.FromArgb(48, 48, 48)
        Formulario.ForeColor = Color.White
        Formulario.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        AplicarControles(Formulario.Controls)
    End Sub

    ''' <summary>
    ''' Walks the controls and their children: group boxes, split containers and their panels
    ''' inherit the form's colours; tool strips and grids get their own.
    ''' </summary>
    Private Shared Sub AplicarControles(ByVal Controles As Control.ControlCollection)
        For Each Control As Control In Controles
            If TypeOf Control Is ToolStrip Then
                Control.BackColor = Color.FromArgb(64, 64, 64)
            ElseIf TypeOf Control Is DataGridView Then
                Dim Grilla = DirectCast(Control, DataGridView)
                Grilla.BackgroundColor = Color.FromArgb(84, 84, 84)
                Grilla.DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
                Grilla.DefaultCellStyle.ForeColor = Color.White
                Grilla.DefaultCellStyle.SelectionBackColor = Color.FromArgb(84, 84, 84)
                Grilla.DefaultCellStyle.SelectionForeColor = Color.FromArgb(240, 204, 0)
            End If
            AplicarControles(Control.Controls)
        Next
    End Sub

End Class
