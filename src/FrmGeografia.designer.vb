<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGeografia
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tsHerramientas = New System.Windows.Forms.ToolStrip()
        Me.tsbtnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.gbxtodo = New System.Windows.Forms.GroupBox()
        Me.gbxLocalidad = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbxcp = New System.Windows.Forms.TextBox()
        Me.chbxCapital = New System.Windows.Forms.CheckBox()
        Me.tbxLocalidad = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbxPais = New System.Windows.Forms.TextBox()
        Me.tbxProvincia = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tbxBuscarPais = New System.Windows.Forms.TextBox()
        Me.dgvPais = New System.Windows.Forms.DataGridView()
        Me.paiscol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsPais = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AñadirProvinciaestadoAEstaPaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgvProvincia = New System.Windows.Forms.DataGridView()
        Me.provinciaCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsProvincia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarProvinciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbxbuscarprov = New System.Windows.Forms.TextBox()
        Me.dgvLocalidad = New System.Windows.Forms.DataGridView()
        Me.localidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpcol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CapitalCol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmsLocalidad = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModificarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbxbuscarlocalidad = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.tsHerramientas.SuspendLayout()
        Me.gbxtodo.SuspendLayout()
        Me.gbxLocalidad.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvPais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPais.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvProvincia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsProvincia.SuspendLayout()
        CType(Me.dgvLocalidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsLocalidad.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tsHerramientas)
        Me.GroupBox1.Controls.Add(Me.gbxtodo)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1164, 743)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'tsHerramientas
        '
        Me.tsHerramientas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsHerramientas.AutoSize = False
        Me.tsHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsHerramientas.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNuevo, Me.tsbtnGuardar, Me.tsbtnCancelar})
        Me.tsHerramientas.Location = New System.Drawing.Point(11, 542)
        Me.tsHerramientas.Name = "tsHerramientas"
        Me.tsHerramientas.Size = New System.Drawing.Size(1147, 32)
        Me.tsHerramientas.TabIndex = 18
        Me.tsHerramientas.Text = "Herramientas"
        '
        'tsbtnNuevo
        '
        Me.tsbtnNuevo.Image = My.Resources.Resources.add
        Me.tsbtnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNuevo.Name = "tsbtnNuevo"
        Me.tsbtnNuevo.Size = New System.Drawing.Size(76, 29)
        Me.tsbtnNuevo.Tag = ""
        Me.tsbtnNuevo.Text = "Nuevo"
        '
        'tsbtnGuardar
        '
        Me.tsbtnGuardar.Image = My.Resources.Resources.disk
        Me.tsbtnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGuardar.Name = "tsbtnGuardar"
        Me.tsbtnGuardar.Size = New System.Drawing.Size(86, 29)
        Me.tsbtnGuardar.Text = "Guardar"
        '
        'tsbtnCancelar
        '
        Me.tsbtnCancelar.Image = My.Resources.Resources.cross
        Me.tsbtnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCancelar.Name = "tsbtnCancelar"
        Me.tsbtnCancelar.Size = New System.Drawing.Size(90, 29)
        Me.tsbtnCancelar.Text = "Cancelar"
        Me.tsbtnCancelar.ToolTipText = "Cancelar"
        '
        'gbxtodo
        '
        Me.gbxtodo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxtodo.Controls.Add(Me.gbxLocalidad)
        Me.gbxtodo.Controls.Add(Me.Label2)
        Me.gbxtodo.Controls.Add(Me.Label1)
        Me.gbxtodo.Controls.Add(Me.tbxPais)
        Me.gbxtodo.Controls.Add(Me.tbxProvincia)
        Me.gbxtodo.Location = New System.Drawing.Point(11, 569)
        Me.gbxtodo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxtodo.Name = "gbxtodo"
        Me.gbxtodo.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxtodo.Size = New System.Drawing.Size(1144, 155)
        Me.gbxtodo.TabIndex = 12
        Me.gbxtodo.TabStop = False
        '
        'gbxLocalidad
        '
        Me.gbxLocalidad.Controls.Add(Me.Label3)
        Me.gbxLocalidad.Controls.Add(Me.tbxcp)
        Me.gbxLocalidad.Controls.Add(Me.chbxCapital)
        Me.gbxLocalidad.Controls.Add(Me.tbxLocalidad)
        Me.gbxLocalidad.Location = New System.Drawing.Point(445, 15)
        Me.gbxLocalidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxLocalidad.Name = "gbxLocalidad"
        Me.gbxLocalidad.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxLocalidad.Size = New System.Drawing.Size(524, 135)
        Me.gbxLocalidad.TabIndex = 12
        Me.gbxLocalidad.TabStop = False
        Me.gbxLocalidad.Text = "Localidad"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 65)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Codigo Postal"
        '
        'tbxcp
        '
        Me.tbxcp.Location = New System.Drawing.Point(20, 85)
        Me.tbxcp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbxcp.MaxLength = 20
        Me.tbxcp.Name = "tbxcp"
        Me.tbxcp.Size = New System.Drawing.Size(339, 22)
        Me.tbxcp.TabIndex = 9
        '
        'chbxCapital
        '
        Me.chbxCapital.AutoSize = True
        Me.chbxCapital.Location = New System.Drawing.Point(375, 23)
        Me.chbxCapital.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chbxCapital.Name = "chbxCapital"
        Me.chbxCapital.Size = New System.Drawing.Size(93, 21)
        Me.chbxCapital.TabIndex = 8
        Me.chbxCapital.Text = "Es Capital"
        Me.chbxCapital.UseVisualStyleBackColor = True
        '
        'tbxLocalidad
        '
        Me.tbxLocalidad.Location = New System.Drawing.Point(20, 20)
        Me.tbxLocalidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbxLocalidad.Name = "tbxLocalidad"
        Me.tbxLocalidad.Size = New System.Drawing.Size(339, 22)
        Me.tbxLocalidad.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 80)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Provincia/Estado"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Pais"
        '
        'tbxPais
        '
        Me.tbxPais.Location = New System.Drawing.Point(21, 34)
        Me.tbxPais.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbxPais.Name = "tbxPais"
        Me.tbxPais.Size = New System.Drawing.Size(339, 22)
        Me.tbxPais.TabIndex = 6
        '
        'tbxProvincia
        '
        Me.tbxProvincia.Location = New System.Drawing.Point(21, 100)
        Me.tbxProvincia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbxProvincia.Name = "tbxProvincia"
        Me.tbxProvincia.Size = New System.Drawing.Size(339, 22)
        Me.tbxProvincia.TabIndex = 8
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.SplitContainer1)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(1149, 526)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 23)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tbxBuscarPais)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvPais)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1137, 495)
        Me.SplitContainer1.SplitterDistance = 181
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 15
        '
        'tbxBuscarPais
        '
        Me.tbxBuscarPais.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxBuscarPais.Location = New System.Drawing.Point(4, 4)
        Me.tbxBuscarPais.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbxBuscarPais.Name = "tbxBuscarPais"
        Me.tbxBuscarPais.Size = New System.Drawing.Size(172, 22)
        Me.tbxBuscarPais.TabIndex = 19
        '
        'dgvPais
        '
        Me.dgvPais.AllowUserToAddRows = False
        Me.dgvPais.AllowUserToDeleteRows = False
        Me.dgvPais.AllowUserToResizeRows = False
        Me.dgvPais.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPais.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPais.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPais.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.paiscol})
        Me.dgvPais.ContextMenuStrip = Me.cmsPais
        Me.dgvPais.Location = New System.Drawing.Point(0, 32)
        Me.dgvPais.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvPais.Name = "dgvPais"
        Me.dgvPais.ReadOnly = True
        Me.dgvPais.RowHeadersVisible = False
        Me.dgvPais.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPais.Size = New System.Drawing.Size(177, 459)
        Me.dgvPais.TabIndex = 9
        '
        'paiscol
        '
        Me.paiscol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.paiscol.DataPropertyName = "nombre"
        Me.paiscol.HeaderText = "Paises"
        Me.paiscol.Name = "paiscol"
        Me.paiscol.ReadOnly = True
        '
        'cmsPais
        '
        Me.cmsPais.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsPais.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AñadirProvinciaestadoAEstaPaisToolStripMenuItem, Me.ModificarToolStripMenuItem1})
        Me.cmsPais.Name = "cmsPais"
        Me.cmsPais.Size = New System.Drawing.Size(313, 52)
        '
        'AñadirProvinciaestadoAEstaPaisToolStripMenuItem
        '
        Me.AñadirProvinciaestadoAEstaPaisToolStripMenuItem.Name = "AñadirProvinciaestadoAEstaPaisToolStripMenuItem"
        Me.AñadirProvinciaestadoAEstaPaisToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.AñadirProvinciaestadoAEstaPaisToolStripMenuItem.Text = "Añadir provincia/estado a esta pais"
        '
        'ModificarToolStripMenuItem1
        '
        Me.ModificarToolStripMenuItem1.Name = "ModificarToolStripMenuItem1"
        Me.ModificarToolStripMenuItem1.Size = New System.Drawing.Size(312, 24)
        Me.ModificarToolStripMenuItem1.Text = "Modificar"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvProvincia)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbxbuscarprov)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvLocalidad)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbxbuscarlocalidad)
        Me.SplitContainer2.Size = New System.Drawing.Size(951, 495)
        Me.SplitContainer2.SplitterDistance = 228
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 0
        '
        'dgvProvincia
        '
        Me.dgvProvincia.AllowUserToAddRows = False
        Me.dgvProvincia.AllowUserToDeleteRows = False
        Me.dgvProvincia.AllowUserToResizeRows = False
        Me.dgvProvincia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProvincia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProvincia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvProvincia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.provinciaCol})
        Me.dgvProvincia.ContextMenuStrip = Me.cmsProvincia
        Me.dgvProvincia.Location = New System.Drawing.Point(5, 33)
        Me.dgvProvincia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvProvincia.Name = "dgvProvincia"
        Me.dgvProvincia.ReadOnly = True
        Me.dgvProvincia.RowHeadersVisible = False
        Me.dgvProvincia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProvincia.Size = New System.Drawing.Size(219, 458)
        Me.dgvProvincia.TabIndex = 0
        '
        'provinciaCol
        '
        Me.provinciaCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.provinciaCol.DataPropertyName = "nombre"
        Me.provinciaCol.HeaderText = "Provinias / Estados"
        Me.provinciaCol.Name = "provinciaCol"
        Me.provinciaCol.ReadOnly = True
        '
        'cmsProvincia
        '
        Me.cmsProvincia.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsProvincia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem, Me.ModificarProvinciaToolStripMenuItem})
        Me.cmsProvincia.Name = "cmsProvincia"
        Me.cmsProvincia.Size = New System.Drawing.Size(368, 52)
        '
        'AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem
        '
        Me.AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem.Name = "AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem"
        Me.AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem.Size = New System.Drawing.Size(367, 24)
        Me.AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem.Text = "Agregar Localidad a esta Provinacia/Estado"
        '
        'ModificarProvinciaToolStripMenuItem
        '
        Me.ModificarProvinciaToolStripMenuItem.Name = "ModificarProvinciaToolStripMenuItem"
        Me.ModificarProvinciaToolStripMenuItem.Size = New System.Drawing.Size(367, 24)
        Me.ModificarProvinciaToolStripMenuItem.Text = "Modificar Provincia"
        '
        'tbxbuscarprov
        '
        Me.tbxbuscarprov.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxbuscarprov.Location = New System.Drawing.Point(4, 4)
        Me.tbxbuscarprov.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbxbuscarprov.Name = "tbxbuscarprov"
        Me.tbxbuscarprov.Size = New System.Drawing.Size(219, 22)
        Me.tbxbuscarprov.TabIndex = 17
        '
        'dgvLocalidad
        '
        Me.dgvLocalidad.AllowUserToAddRows = False
        Me.dgvLocalidad.AllowUserToDeleteRows = False
        Me.dgvLocalidad.AllowUserToResizeRows = False
        Me.dgvLocalidad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLocalidad.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLocalidad.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvLocalidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.localidad, Me.cpcol, Me.CapitalCol})
        Me.dgvLocalidad.ContextMenuStrip = Me.cmsLocalidad
        Me.dgvLocalidad.Location = New System.Drawing.Point(4, 32)
        Me.dgvLocalidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvLocalidad.Name = "dgvLocalidad"
        Me.dgvLocalidad.ReadOnly = True
        Me.dgvLocalidad.RowHeadersVisible = False
        Me.dgvLocalidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLocalidad.Size = New System.Drawing.Size(710, 459)
        Me.dgvLocalidad.TabIndex = 11
        '
        'localidad
        '
        Me.localidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.localidad.DataPropertyName = "nombre"
        Me.localidad.HeaderText = "Localidad"
        Me.localidad.Name = "localidad"
        Me.localidad.ReadOnly = True
        '
        'cpcol
        '
        Me.cpcol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.cpcol.DataPropertyName = "cp"
        Me.cpcol.HeaderText = "Codigo Postal"
        Me.cpcol.Name = "cpcol"
        Me.cpcol.ReadOnly = True
        Me.cpcol.Width = 124
        '
        'CapitalCol
        '
        Me.CapitalCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CapitalCol.DataPropertyName = "capital"
        Me.CapitalCol.FalseValue = "false"
        Me.CapitalCol.HeaderText = "Capital"
        Me.CapitalCol.Name = "CapitalCol"
        Me.CapitalCol.ReadOnly = True
        Me.CapitalCol.TrueValue = "true"
        Me.CapitalCol.Width = 57
        '
        'cmsLocalidad
        '
        Me.cmsLocalidad.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsLocalidad.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificarToolStripMenuItem, Me.EliminarToolStripMenuItem})
        Me.cmsLocalidad.Name = "cmsLocalidad"
        Me.cmsLocalidad.Size = New System.Drawing.Size(143, 52)
        '
        'ModificarToolStripMenuItem
        '
        Me.ModificarToolStripMenuItem.Name = "ModificarToolStripMenuItem"
        Me.ModificarToolStripMenuItem.Size = New System.Drawing.Size(142, 24)
        Me.ModificarToolStripMenuItem.Text = "Modificar"
        '
        'EliminarToolStripMenuItem
        '
        Me.EliminarToolStripMenuItem.Name = "EliminarToolStripMenuItem"
        Me.EliminarToolStripMenuItem.Size = New System.Drawing.Size(142, 24)
        Me.EliminarToolStripMenuItem.Text = "Eliminar"
        '
        'tbxbuscarlocalidad
        '
        Me.tbxbuscarlocalidad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxbuscarlocalidad.Location = New System.Drawing.Point(4, 4)
        Me.tbxbuscarlocalidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbxbuscarlocalidad.Name = "tbxbuscarlocalidad"
        Me.tbxbuscarlocalidad.Size = New System.Drawing.Size(709, 22)
        Me.tbxbuscarlocalidad.TabIndex = 16
        '
        'frmGeografia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1177, 752)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmGeografia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Administrar Paises, Provincias y Localidades"
        Me.GroupBox1.ResumeLayout(False)
        Me.tsHerramientas.ResumeLayout(False)
        Me.tsHerramientas.PerformLayout()
        Me.gbxtodo.ResumeLayout(False)
        Me.gbxtodo.PerformLayout()
        Me.gbxLocalidad.ResumeLayout(False)
        Me.gbxLocalidad.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvPais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPais.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvProvincia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsProvincia.ResumeLayout(False)
        CType(Me.dgvLocalidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsLocalidad.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dgvLocalidad As DataGridView
    Friend WithEvents dgvProvincia As DataGridView
    Friend WithEvents dgvPais As DataGridView
    Friend WithEvents tbxProvincia As TextBox
    Friend WithEvents tbxLocalidad As TextBox
    Friend WithEvents tbxPais As TextBox
    Friend WithEvents gbxtodo As GroupBox
    Friend WithEvents cmsProvincia As ContextMenuStrip
    Friend WithEvents AgregarLocalidadAEstaProvinaciaEstadoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmsPais As ContextMenuStrip
    Friend WithEvents AñadirProvinciaestadoAEstaPaisToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents gbxLocalidad As GroupBox
    Friend WithEvents chbxCapital As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents tbxcp As TextBox
    Friend WithEvents tbxbuscarprov As TextBox
    Friend WithEvents tbxbuscarlocalidad As TextBox
    Protected Friend WithEvents tsHerramientas As ToolStrip
    Friend WithEvents tsbtnNuevo As ToolStripButton
    Friend WithEvents tsbtnGuardar As ToolStripButton
    Friend WithEvents tsbtnCancelar As ToolStripButton
    Friend WithEvents ModificarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ModificarProvinciaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmsLocalidad As ContextMenuStrip
    Friend WithEvents ModificarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EliminarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tbxBuscarPais As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents paiscol As DataGridViewTextBoxColumn
    Friend WithEvents provinciaCol As DataGridViewTextBoxColumn
    Friend WithEvents localidad As DataGridViewTextBoxColumn
    Friend WithEvents cpcol As DataGridViewTextBoxColumn
    Friend WithEvents CapitalCol As DataGridViewCheckBoxColumn
End Class
