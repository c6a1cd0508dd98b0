' Maintains a three-level list of countries, provinces and localities shown in three linked grids,
' and saves additions, edits and deletions through ClsGeografia. Picking a country fills the
' province grid from that country's Provincias, and picking a province fills the locality grid,
' each filtered by its search box. The chosen rows are kept in cls as the selection every handler
' shares. The menu handlers and Nuevo copy that selection into the text boxes, mark a row through
' EstadoFila ("N", "U" or "D") or set flgpais and flgprov, and switch to edit mode with
' habilitar(True). Guardar acts on those marks, then clears the ClsEnumerados caches and reloads
' the countries, while Cancelar clears the marks.
Imports modEntities
Imports modEstilos

Public Class frmGeografia
    ''' <summary>
    ''' Holds the current country, province and locality for every handler; the SelectionChanged and
    ''' menu handlers overwrite them, and Guardar reads them.
    ''' </summary>
    Dim cls As New ClsGeografia
    Dim bgsPais As New ClsBindingSource
    Dim bgsProvincia As New ClsBindingSource
    Dim bgsLocalidad As New ClsBindingSource

    ''' <summary>
    ''' Set by Nuevo and read by Guardar, which creates a country only while this is True and the
    ''' held country is marked "N".
    ''' </summary>
    Private flgpais As Boolean
    ''' <summary>
    ''' When True, Guardar adds a new province under cls.Pais; set by the add-province menu and by
    ''' Guardar itself after it creates a country with a province name typed.
    ''' </summary>
    Private flgprov As Boolean
    ''' <summary>
    ''' pa and pro are set when the country and province grids finish binding; the country selection
    ''' handler resets pro before it rebinds the provinces.
    ''' </summary>
    Private pa As Boolean
    Private pro As Boolean

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stores the session in the shared ClsVariablesSesion.Instancia before Load, where
    ''' AplicarEstilo reads it; the parameterless constructor leaves whatever instance is already
    ''' there.
    ''' </summary>
    Sub New(ClsVar As ClsVariablesSesion)
        InitializeComponent()
        ClsVariablesSesion.Instancia = ClsVar
    End Sub

    Private Sub frmGeografia_Load(sender As Object, e As EventArgs) Handles Me.Load
        flgpais = False
        flgprov = False
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        ' With column generation off, each grid shows only its own defined columns, whatever
        ' properties the bound entities expose.
        dgvPais.AutoGenerateColumns = False
        dgvProvincia.AutoGenerateColumns = False
        dgvLocalidad.AutoGenerateColumns = False
        cls.cargarPaises()
        bgsPais.DataSource = cls.lst_paises
        dgvPais.DataSource = bgsPais
        ' Starts in browse mode: grids enabled, edit boxes and Guardar/Cancelar disabled, every
        ' text box empty.
        habilitar(False)
    End Sub

    Private Sub dgvPais_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvPais.DataBindingComplete
        pa = True

    End Sub

    Private Sub dgvProvincia_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvProvincia.DataBindingComplete
        pro = True
    End Sub

    ''' <summary>
    ''' CurrentRow is Nothing on an empty grid, and under Mono the grid raises SelectionChanged while
    ''' its rows are being replaced, when the current row has no bound item yet; hence the guard on
    ''' the bound item. The province list keeps the current province search text applied.
    ''' </summary>
    Private Sub dgvPais_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPais.SelectionChanged
        If dgvPais.CurrentRow?.DataBoundItem IsNot Nothing Then
            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            pro = False

            ' Rebinding bgsProvincia moves the province grid's current row, which raises
            ' dgvProvincia_SelectionChanged and refills the localities, so one country click
            ' updates both lower grids.
            bgsProvincia.DataSource = (From px In cls.Pais.Provincias Where modFunciones.FuncUtiles.ContienePalabras(px.nombre, tbxbuscarprov.Text) Select px).ToList()
            dgvProvincia.DataSource = bgsProvincia
        Else
            bgsProvincia.DataSource = Nothing
        End If
    End Sub

    Private Sub dgvProvincia_SelectionChanged(sender As Object, e As EventArgs) Handles dgvProvincia.SelectionChanged
        ' Same guard as for countries, but with no bound province the locality grid itself is
        ' unbound rather than its binding source.
        If dgvProvincia.CurrentRow?.DataBoundItem IsNot Nothing Then
            cls.provincia = dgvProvincia.CurrentRow.DataBoundItem
            ' Applies the current locality search text, so a province with three localities and a
            ' search matching one of them shows one row.
            bgsLocalidad.DataSource = (From L In cls.provincia.Localidades Where modFunciones.FuncUtiles.ContienePalabras(L.nombre, tbxbuscarlocalidad.Text)).ToList()
            dgvLocalidad.DataSource = bgsLocalidad
        Else
            dgvLocalidad.DataSource = Nothing
        End If
    End Sub
    Private Sub AñadirProvinciaestadoAEstaPaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AñadirProvinciaestadoAEstaPaisToolStripMenuItem.Click
        ' The row count check makes CurrentRow available. The held province is marked "N" and
        ' flgprov is set so Guardar takes its province step, while tbxProvincia stays open for the
        ' new name.
        If dgvPais.RowCount > 0 Then
            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            tbxPais.Enabled = False
            tbxPais.Text = cls.Pais.nombre
            habilitar(True)
            cls.provincia.EstadoFila = "N"c
            flgprov = True

        End If
    End Sub

    Private Sub AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem.Click
        ' Both parent boxes are locked so only the locality fields are typed; clearing flgprov
        ' makes Guardar skip the province step and write the marked locality under cls.provincia,
        ' which needs all three boxes to hold text.
        If dgvProvincia.RowCount > 0 Then
            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            cls.provincia = dgvProvincia.CurrentRow.DataBoundItem
            tbxPais.Enabled = False
            tbxPais.Text = cls.Pais.nombre
            tbxProvincia.Text = cls.provincia.nombre
            habilitar(True)
            tbxProvincia.Enabled = False
            cls.localidad.EstadoFila = "N"c
            flgprov = False

        End If
    End Sub

    ''' <summary>
    ''' Every branch ends by marking the country "U", so Guardar only renames the country. The
    ''' province and locality boxes are filled for context only. With no country listed, none is
    ''' marked.
    ''' </summary>
    Private Sub ModificarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ModificarToolStripMenuItem1.Click
        ' The chain takes the deepest level that has rows and fills the boxes down to it;
        ' habilitar(True) and the locking below run even when no grid has rows.
        If dgvLocalidad.RowCount > 0 Then

            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            cls.provincia = dgvProvincia.CurrentRow.DataBoundItem
            tbxPais.Text = cls.Pais.nombre
            tbxProvincia.Text = cls.provincia.nombre

            cls.localidad = dgvLocalidad.CurrentRow.DataBoundItem
            tbxLocalidad.Text = cls.localidad.nombre
            tbxcp.Text = cls.localidad.cp
            chbxCapital.Checked = cls.localidad.capital
            flgprov = False

        ElseIf dgvProvincia.RowCount > 0 Then
            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            cls.provincia = dgvProvincia.CurrentRow.DataBoundItem
            tbxPais.Enabled = False
            tbxPais.Text = cls.Pais.nombre
            tbxProvincia.Text = cls.provincia.nombre
            flgprov = False

        ElseIf dgvPais.RowCount > 0 Then
            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            tbxPais.Text = cls.Pais.nombre

        End If
        habilitar(True)
        gbxLocalidad.Enabled = False
        tbxProvincia.Enabled = False
        tbxPais.Enabled = True
        tbxPais.Focus()
        If dgvPais.RowCount > 0 Then cls.Pais.EstadoFila = "U"c
    End Sub

    ''' <summary>
    ''' Marks the province "U", unless none is listed. Only tbxProvincia stays editable, and Guardar
    ''' keeps the province under the selected country.
    ''' </summary>
    Private Sub ModificarProvinciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarProvinciaToolStripMenuItem.Click
        ' When only countries are listed no branch runs, so the boxes stay empty.
        If dgvLocalidad.RowCount > 0 Then

            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            cls.provincia = dgvProvincia.CurrentRow.DataBoundItem
            tbxPais.Text = cls.Pais.nombre
            tbxProvincia.Text = cls.provincia.nombre

            cls.localidad = dgvLocalidad.CurrentRow.DataBoundItem
            tbxLocalidad.Text = cls.localidad.nombre
            tbxcp.Text = cls.localidad.cp
            chbxCapital.Checked = cls.localidad.capital
            flgprov = False
        ElseIf dgvProvincia.RowCount > 0 Then
            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            cls.provincia = dgvProvincia.CurrentRow.DataBoundItem
            tbxPais.Enabled = False
            tbxPais.Text = cls.Pais.nombre
            tbxProvincia.Text = cls.provincia.nombre
            flgprov = False


        End If
        habilitar(True)
        gbxLocalidad.Enabled = False
        tbxProvincia.Enabled = True
        tbxPais.Enabled = False
        tbxProvincia.Focus()
        If dgvProvincia.RowCount > 0 Then cls.provincia.EstadoFila = "U"c
    End Sub


    ''' <summary>
    ''' Marks the locality "U", unless none is listed. The country and province boxes are locked and
    ''' shown only for context.
    ''' </summary>
    Private Sub ModificarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarToolStripMenuItem.Click
        ' Without localities no field is filled and nothing is marked, yet the form still enters
        ' edit mode, so Guardar then falls through to its new-row path.
        If dgvLocalidad.RowCount > 0 Then

            cls.Pais = dgvPais.CurrentRow.DataBoundItem
            cls.provincia = dgvProvincia.CurrentRow.DataBoundItem
            tbxPais.Text = cls.Pais.nombre
            tbxProvincia.Text = cls.provincia.nombre

            cls.localidad = dgvLocalidad.CurrentRow.DataBoundItem
            tbxLocalidad.Text = cls.localidad.nombre
            tbxcp.Text = cls.localidad.cp
            chbxCapital.Checked = cls.localidad.capital
            flgprov = False
            cls.localidad.EstadoFila = "U"c

        End If

        habilitar(True)
        gbxLocalidad.Enabled = True
        tbxProvincia.Enabled = False
        tbxPais.Enabled = False
        tbxLocalidad.Focus()
    End Sub

    ''' <summary>
    ''' True enters edit mode, False returns to browse mode. While editing all three grids are
    ''' disabled, so a click cannot replace the selection held in cls before Guardar or Cancelar.
    ''' tbxPais is not touched here, so each caller sets its enabled state.
    ''' </summary>
    Sub habilitar(ByVal bo As Boolean)
        gbxtodo.Enabled = bo
        tsbtnGuardar.Enabled = bo
        tsbtnCancelar.Enabled = bo
        tbxProvincia.Enabled = bo
        gbxLocalidad.Enabled = bo
        dgvLocalidad.Enabled = Not (bo)
        dgvProvincia.Enabled = Not (bo)
        dgvPais.Enabled = Not (bo)

        ' Emptying a search box that held text raises its TextChanged handler, which rebinds that
        ' grid's list with an empty search text.
        If bo = False Then
            tbxcp.Text = ""
            tbxLocalidad.Text = ""
            tbxPais.Text = ""
            tbxProvincia.Text = ""
            tbxBuscarPais.Text = ""
            tbxbuscarprov.Text = ""
            tbxbuscarlocalidad.Text = ""
            chbxCapital.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Returns to browse mode without touching the row marks.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs)
        habilitar(False)
    End Sub

    Private Sub tbxbuscarlocalidad_TextChanged(sender As Object, e As EventArgs) Handles tbxbuscarlocalidad.TextChanged
        ' Unlike the other two searches this one matches a lower-cased substring, so "ros" matches
        ' "Rosario", and an empty box matches every locality.
        bgsLocalidad.DataSource = (From l In cls.provincia.Localidades
                                   Where l.nombre.ToLower().Contains(tbxbuscarlocalidad.Text.ToLower())).ToList()
    End Sub

    Private Sub tsbtnGuardar_Click(sender As Object, e As EventArgs) Handles tsbtnGuardar.Click
        ' Marks are tested in the order country, province, locality, and only the first "U" found
        ' is saved; the new-row path runs only when none is "U".
        If cls.Pais.EstadoFila = "U" Then
            cls.Pais.nombre = tbxPais.Text
            cls.persistirPais()

        ElseIf cls.provincia.EstadoFila = "U" Then
            cls.provincia.Pais = cls.Pais
            cls.provincia.pais_id = cls.Pais.id
            cls.provincia.nombre = tbxProvincia.Text
            cls.persistirProvincia()

        ElseIf cls.localidad.EstadoFila = "U" Then
            cls.localidad.Provincia = cls.provincia
            cls.localidad.provincia_id = cls.provincia.id
            cls.localidad.cp = tbxcp.Text
            cls.localidad.nombre = tbxLocalidad.Text
            cls.localidad.capital = chbxCapital.Checked
            cls.persistirLocalidad()

        Else
            ' Worked case: after Nuevo with country "X", province "Y" and an empty locality, the
            ' country is saved, flgprov turns True, the province step creates "Y" under it, and
            ' the locality step is skipped because tbxLocalidad is empty.
            If flgpais And cls.Pais.EstadoFila = "N" Then
                If tbxPais.Text.Length > 0 Then
                    cls.Pais.EstadoFila = "N"c
                    cls.Pais.nombre = tbxPais.Text
                    cls.persistirPais()

                    If tbxProvincia.Text.Length > 0 Then
                        flgprov = True
                    End If

                    flgpais = False
                End If

            End If

            If flgprov = True Then
                If tbxProvincia.Text.Length > 0 And tbxPais.Text.Length > 0 Then

                    ' A new row, so the province last selected is not renamed in memory.
                    cls.provincia = New provincia
                    ' pais_id is read from cls.Pais after any country save above, which links the
                    ' new province to that country.
                    cls.provincia.Pais = cls.Pais
                    cls.provincia.pais_id = cls.Pais.id
                    cls.provincia.nombre = tbxProvincia.Text
                    cls.provincia.EstadoFila = "N"c

                    cls.persistirProvincia()
                    flgprov = False
                End If
            End If

            ' The locality takes cls.provincia as parent: the province just created when the step
            ' above ran, otherwise the selected one.
            If tbxLocalidad.Text.Length > 0 And tbxProvincia.Text.Length > 0 And tbxPais.Text.Length > 0 Then
                cls.localidad.EstadoFila = "N"c
                cls.localidad.Provincia = cls.provincia
                cls.localidad.provincia_id = cls.provincia.id
                cls.localidad.cp = tbxcp.Text
                cls.localidad.nombre = tbxLocalidad.Text
                cls.localidad.capital = chbxCapital.Checked

                cls.persistirLocalidad()
                ' The shared cache and the province's list are set to Nothing and the list is read
                ' back at once as the grid's source, so the grid drops the list it held before the
                ' save.
                ClsEnumerados.Instancia.Localidades = Nothing

                cls.provincia.Localidades = Nothing
                bgsLocalidad.DataSource = cls.provincia.Localidades

                dgvLocalidad.DataSource = bgsLocalidad

            End If
        End If

        ' After any save the form returns to browse mode, the province and country lists are
        ' dropped from memory and from the shared cache, and the countries are reloaded through
        ' cargarPaises and rebound.
        habilitar(False)
        ClsEnumerados.Instancia.Provincias = Nothing
        cls.Pais.Provincias = Nothing
        bgsProvincia.DataSource = cls.Pais.Provincias
        dgvProvincia.DataSource = bgsProvincia
        ClsEnumerados.Instancia.Paises = Nothing
        cls.cargarPaises()

        bgsPais.DataSource = cls.lst_paises
        dgvPais.DataSource = bgsPais


    End Sub

    ''' <summary>
    ''' The rows that the cancelled edit marked are unmarked, so that the next save stores only its
    ''' own edit.
    ''' </summary>
    Private Sub tsbtnCancelar_Click(sender As Object, e As EventArgs) Handles tsbtnCancelar.Click
        habilitar(False)
        flgpais = False
        cls.Pais.EstadoFila = Chr(0)
        cls.provincia.EstadoFila = Chr(0)
        cls.localidad.EstadoFila = Chr(0)
    End Sub

    ''' <summary>
    ''' Marking the held country "N" and setting flgpais together send Guardar into its
    ''' country-creation step; tbxPais is enabled here because habilitar does not handle it.
    ''' </summary>
    Private Sub tsbtnNuevo_Click(sender As Object, e As EventArgs) Handles tsbtnNuevo.Click
        habilitar(True)
        tbxPais.Enabled = True
        flgpais = True

        cls.Pais.EstadoFila = "N"c
    End Sub

    Private Sub EliminarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarToolStripMenuItem.Click
        ' Without a current locality row nothing is marked or deleted.
        If dgvLocalidad.CurrentRow Is Nothing Then Exit Sub

        cls.localidad = dgvLocalidad.CurrentRow.DataBoundItem
        ' The delete is written at once through persistirLocalidad with mark "D", without entering
        ' edit mode.
        cls.localidad.EstadoFila = "D"c
        cls.persistirLocalidad()
        ClsEnumerados.Instancia.Localidades = Nothing

        cls.provincia.Localidades = Nothing
        bgsLocalidad.DataSource = cls.provincia.Localidades

        dgvLocalidad.DataSource = bgsLocalidad

    End Sub

    Private Sub tbxbuscarprov_TextChanged(sender As Object, e As EventArgs) Handles tbxbuscarprov.TextChanged
        ' Filters the held country's provinces; when rebinding changes the current row, the
        ' locality grid follows through dgvProvincia_SelectionChanged.
        bgsProvincia.DataSource = (From px In cls.Pais.Provincias Where modFunciones.FuncUtiles.ContienePalabras(px.nombre, tbxbuscarprov.Text)).ToList()
    End Sub

    Private Sub tbxBuscarPais_TextChanged(sender As Object, e As EventArgs) Handles tbxBuscarPais.TextChanged
        ' Filters lst_paises, the list cargarPaises loaded, not the grid's current subset, so each
        ' keystroke starts from the full list.
        bgsPais.DataSource = (From pz In cls.lst_paises Where modFunciones.FuncUtiles.ContienePalabras(pz.nombre, tbxBuscarPais.Text)).ToList()
    End Sub

    Private Sub EliminarToolStripMenuItem1_Click(sender As Object, e As EventArgs)

        ' Deletes the held province by marking it "D" and persisting at once, then resets the
        ' province list the same way as after a locality delete.
        cls.provincia.EstadoFila = "D"c
        cls.persistirProvincia()
        ClsEnumerados.Instancia.Provincias = Nothing
        cls.Pais.Provincias = Nothing
        bgsProvincia.DataSource = cls.Pais.Provincias

        dgvProvincia.DataSource = bgsProvincia
    End Sub

End Class
