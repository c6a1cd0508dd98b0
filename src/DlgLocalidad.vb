Imports modEntities
Imports modEstilos
Imports modFunciones

Public Class DlgLocalidad

    Private Cls As New ClsGeografia

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If dgvLocalidad.CurrentRow IsNot Nothing Then
            ' The bound row object goes back to the caller through Tag; with no current row the
            ' dialog stays open.
            Tag = dgvLocalidad.CurrentRow.DataBoundItem
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub DlgLocalidad_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Under Mono a ToolStripTextBox is as wide as its text, so the empty name box would have no
        ' width to click into; the designer's width is kept as its minimum.
        txtNombre.TextBox.MinimumSize = New Size(116, 0)
        With cbxProvincia
            .DisplayMember = "nombre"
            .ValueMember = "id"
            .DataSource = modEntities.ClsEnumerados.Instancia.Provincias
        End With

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' With no province selected, CInt(Nothing) passes 0.
        dgvLocalidad.DataSource = Cls.FillByLocalidades(txtNombre.Text, CInt(cbxProvincia.SelectedValue))
    End Sub

    Public Sub New(ByVal ClsVarSes As ClsVariablesSesion)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dgvLocalidad.AutoGenerateColumns = False
        ' The data layer reads the shared session, as in frmGeografia.
        ClsVariablesSesion.Instancia = ClsVarSes
    End Sub

    Public Sub New()

        InitializeComponent()

        ' Only the designer columns should show.
        dgvLocalidad.AutoGenerateColumns = False
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        If e.KeyChar = Chr(13) Then
            btnBuscar_Click(sender, e)
        End If
    End Sub

    Private Sub ToolStrip1_Enter(sender As Object, e As EventArgs) Handles ToolStrip1.Enter
        ' Clearing AcceptButton while the toolbar has focus lets Enter in txtNombre run the search
        ' instead of closing the dialog; Leave restores it.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub ToolStrip1_Leave(sender As Object, e As EventArgs) Handles ToolStrip1.Leave
        Me.AcceptButton = OK_Button
    End Sub
End Class
