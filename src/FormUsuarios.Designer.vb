<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formUsuarios
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblLstLogin = New System.Windows.Forms.Label()
        Me.lblLstNombre = New System.Windows.Forms.Label()
        Me.lblLstApellido = New System.Windows.Forms.Label()
        Me.lblLstID = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbBuscarPor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtDato = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.lvUsuarios = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmNinguno = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelDatos = New System.Windows.Forms.Panel()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtClave = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtLogin = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtApellido = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtId = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.panelPermisos = New System.Windows.Forms.Panel()
        Me.ebPermisos = New DevComponents.DotNetBar.ExplorerBar()
        Me.ebGrupoSistema = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.chkCFG = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkUsuarios = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ebgOperacion = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.chkEquipos = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkTouchs = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkLeer = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkBorrar = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkFechaHora = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkInhabilitar = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkHabilitar = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkNumerar = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkReset = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkFichadas = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ebgRondas = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.chkSerenos = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkRecorridos = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkRondas = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkProcesar = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeleccionarNingunoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.panelDatos.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelPermisos.SuspendLayout()
        CType(Me.ebPermisos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnNuevo)
        Me.Panel1.Controls.Add(Me.btnGrabar)
        Me.Panel1.Controls.Add(Me.btnCancelar)
        Me.Panel1.Controls.Add(Me.btnBorrar)
        Me.Panel1.Controls.Add(Me.btnSalir)
        Me.Panel1.Location = New System.Drawing.Point(7, 538)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1341, 82)
        Me.Panel1.TabIndex = 0
        '
        'btnNuevo
        '
        Me.btnNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNuevo.Location = New System.Drawing.Point(719, 7)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(114, 69)
        Me.btnNuevo.TabIndex = 21
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnGrabar
        '
        Me.btnGrabar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGrabar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGrabar.Location = New System.Drawing.Point(842, 6)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(114, 69)
        Me.btnGrabar.TabIndex = 20
        Me.btnGrabar.Text = "Grabar"
        Me.btnGrabar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(963, 7)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(114, 69)
        Me.btnCancelar.TabIndex = 19
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnBorrar
        '
        Me.btnBorrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBorrar.Location = New System.Drawing.Point(1083, 7)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(114, 69)
        Me.btnBorrar.TabIndex = 18
        Me.btnBorrar.Text = "Borrar"
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalir.Location = New System.Drawing.Point(1203, 6)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(114, 69)
        Me.btnSalir.TabIndex = 17
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblLstLogin)
        Me.Panel2.Controls.Add(Me.lblLstNombre)
        Me.Panel2.Controls.Add(Me.lblLstApellido)
        Me.Panel2.Controls.Add(Me.lblLstID)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Controls.Add(Me.lvUsuarios)
        Me.Panel2.Location = New System.Drawing.Point(7, 33)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(675, 498)
        Me.Panel2.TabIndex = 1
        '
        'lblLstLogin
        '
        Me.lblLstLogin.AutoSize = True
        Me.lblLstLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLstLogin.Location = New System.Drawing.Point(402, 39)
        Me.lblLstLogin.Name = "lblLstLogin"
        Me.lblLstLogin.Size = New System.Drawing.Size(43, 17)
        Me.lblLstLogin.TabIndex = 5
        Me.lblLstLogin.Text = "Login"
        '
        'lblLstNombre
        '
        Me.lblLstNombre.AutoSize = True
        Me.lblLstNombre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLstNombre.Location = New System.Drawing.Point(230, 39)
        Me.lblLstNombre.Name = "lblLstNombre"
        Me.lblLstNombre.Size = New System.Drawing.Size(58, 17)
        Me.lblLstNombre.TabIndex = 4
        Me.lblLstNombre.Text = "Nombre"
        '
        'lblLstApellido
        '
        Me.lblLstApellido.AutoSize = True
        Me.lblLstApellido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLstApellido.Location = New System.Drawing.Point(56, 39)
        Me.lblLstApellido.Name = "lblLstApellido"
        Me.lblLstApellido.Size = New System.Drawing.Size(58, 17)
        Me.lblLstApellido.TabIndex = 3
        Me.lblLstApellido.Text = "Apellido"
        '
        'lblLstID
        '
        Me.lblLstID.AutoSize = True
        Me.lblLstID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLstID.Location = New System.Drawing.Point(23, 39)
        Me.lblLstID.Name = "lblLstID"
        Me.lblLstID.Size = New System.Drawing.Size(21, 17)
        Me.lblLstID.TabIndex = 2
        Me.lblLstID.Text = "ID"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cbBuscarPor, Me.ToolStripLabel2, Me.txtDato, Me.btnBuscar, Me.ToolStripLabel7, Me.ToolStripLabel8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(675, 28)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(79, 25)
        Me.ToolStripLabel1.Text = "Buscar por"
        '
        'cbBuscarPor
        '
        Me.cbBuscarPor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbBuscarPor.Name = "cbBuscarPor"
        Me.cbBuscarPor.Size = New System.Drawing.Size(160, 28)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(42, 25)
        Me.ToolStripLabel2.Text = "Dato"
        '
        'txtDato
        '
        Me.txtDato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDato.Name = "txtDato"
        Me.txtDato.Size = New System.Drawing.Size(132, 28)
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.Red
        Me.btnBuscar.ForeColor = System.Drawing.Color.White
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(56, 25)
        Me.btnBuscar.Text = "Buscar"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.IsLink = True
        Me.ToolStripLabel7.LinkColor = System.Drawing.Color.White
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(49, 25)
        Me.ToolStripLabel7.Text = "Todos"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.IsLink = True
        Me.ToolStripLabel8.LinkColor = System.Drawing.Color.White
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(66, 25)
        Me.ToolStripLabel8.Text = "Ninguno"
        '
        'lvUsuarios
        '
        Me.lvUsuarios.Border.BorderColor = System.Drawing.Color.Red
        Me.lvUsuarios.Border.Class = "ListViewBorder"
        Me.lvUsuarios.CheckBoxes = True
        Me.lvUsuarios.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvUsuarios.FullRowSelect = True
        Me.lvUsuarios.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvUsuarios.Location = New System.Drawing.Point(0, 60)
        Me.lvUsuarios.Margin = New System.Windows.Forms.Padding(4)
        Me.lvUsuarios.MultiSelect = False
        Me.lvUsuarios.Name = "lvUsuarios"
        Me.lvUsuarios.Size = New System.Drawing.Size(671, 437)
        Me.lvUsuarios.TabIndex = 0
        Me.lvUsuarios.UseCompatibleStateImageBehavior = False
        Me.lvUsuarios.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmTodos, Me.cmNinguno, Me.ToolStripMenuItem3, Me.cmNuevo, Me.cmBaja, Me.cmEditar, Me.CancelarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 154)
        '
        'cmTodos
        '
        Me.cmTodos.Name = "cmTodos"
        Me.cmTodos.Size = New System.Drawing.Size(135, 24)
        Me.cmTodos.Text = "Todos"
        '
        'cmNinguno
        '
        Me.cmNinguno.Name = "cmNinguno"
        Me.cmNinguno.Size = New System.Drawing.Size(135, 24)
        Me.cmNinguno.Text = "Ninguno"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(132, 6)
        '
        'cmNuevo
        '
        Me.cmNuevo.Name = "cmNuevo"
        Me.cmNuevo.Size = New System.Drawing.Size(135, 24)
        Me.cmNuevo.Text = "Nuevo"
        '
        'cmBaja
        '
        Me.cmBaja.Name = "cmBaja"
        Me.cmBaja.Size = New System.Drawing.Size(135, 24)
        Me.cmBaja.Text = "Borrar"
        '
        'cmEditar
        '
        Me.cmEditar.Name = "cmEditar"
        Me.cmEditar.Size = New System.Drawing.Size(135, 24)
        Me.cmEditar.Text = "Editar"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.CancelarToolStripMenuItem.Text = "Cancelar"
        '
        'panelDatos
        '
        Me.panelDatos.BackColor = System.Drawing.SystemColors.Control
        Me.panelDatos.Controls.Add(Me.LabelX16)
        Me.panelDatos.Controls.Add(Me.LabelX6)
        Me.panelDatos.Controls.Add(Me.txtClave)
        Me.panelDatos.Controls.Add(Me.txtLogin)
        Me.panelDatos.Controls.Add(Me.txtNombre)
        Me.panelDatos.Controls.Add(Me.txtApellido)
        Me.panelDatos.Controls.Add(Me.LabelX5)
        Me.panelDatos.Controls.Add(Me.LabelX4)
        Me.panelDatos.Controls.Add(Me.LabelX3)
        Me.panelDatos.Controls.Add(Me.LabelX2)
        Me.panelDatos.Controls.Add(Me.LabelX1)
        Me.panelDatos.Controls.Add(Me.txtId)
        Me.panelDatos.Controls.Add(Me.ToolStrip2)
        Me.panelDatos.Location = New System.Drawing.Point(689, 33)
        Me.panelDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelDatos.Name = "panelDatos"
        Me.panelDatos.Size = New System.Drawing.Size(292, 497)
        Me.panelDatos.TabIndex = 2
        '
        'LabelX16
        '
        Me.LabelX16.AutoSize = True
        Me.LabelX16.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX16.Location = New System.Drawing.Point(60, 255)
        Me.LabelX16.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.SingleLineColor = System.Drawing.SystemColors.ControlText
        Me.LabelX16.Size = New System.Drawing.Size(168, 17)
        Me.LabelX16.TabIndex = 24
        Me.LabelX16.Text = "ingresar al sistema (LOGIN)."
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX6.Location = New System.Drawing.Point(60, 236)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.SingleLineColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Size = New System.Drawing.Size(142, 17)
        Me.LabelX6.TabIndex = 13
        Me.LabelX6.Text = "(*): Este es el dato  para"
        '
        'txtClave
        '
        Me.txtClave.Border.Class = "TextBoxBorder"
        Me.txtClave.Location = New System.Drawing.Point(123, 183)
        Me.txtClave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClave.Name = "txtClave"
        Me.txtClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtClave.Size = New System.Drawing.Size(143, 22)
        Me.txtClave.TabIndex = 10
        '
        'txtLogin
        '
        Me.txtLogin.Border.Class = "TextBoxBorder"
        Me.txtLogin.Location = New System.Drawing.Point(123, 151)
        Me.txtLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(143, 22)
        Me.txtLogin.TabIndex = 9
        '
        'txtNombre
        '
        Me.txtNombre.Border.Class = "TextBoxBorder"
        Me.txtNombre.Location = New System.Drawing.Point(123, 117)
        Me.txtNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(143, 22)
        Me.txtNombre.TabIndex = 8
        '
        'txtApellido
        '
        Me.txtApellido.Border.Class = "TextBoxBorder"
        Me.txtApellido.Location = New System.Drawing.Point(123, 85)
        Me.txtApellido.Margin = New System.Windows.Forms.Padding(4)
        Me.txtApellido.Name = "txtApellido"
        Me.txtApellido.Size = New System.Drawing.Size(143, 22)
        Me.txtApellido.TabIndex = 7
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX5.Location = New System.Drawing.Point(60, 190)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(36, 17)
        Me.LabelX5.TabIndex = 6
        Me.LabelX5.Text = "Clave"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX4.Location = New System.Drawing.Point(28, 158)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(65, 17)
        Me.LabelX4.TabIndex = 5
        Me.LabelX4.Text = "Usuario (*)"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX3.Location = New System.Drawing.Point(45, 91)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(49, 17)
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = "Apellido"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX2.Location = New System.Drawing.Point(45, 123)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(49, 17)
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "Nombre"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX1.Location = New System.Drawing.Point(31, 60)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(62, 17)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "Id Usuario"
        '
        'txtId
        '
        Me.txtId.Border.Class = "TextBoxBorder"
        Me.txtId.Location = New System.Drawing.Point(123, 53)
        Me.txtId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(143, 22)
        Me.txtId.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(292, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripLabel3.Text = "Datos del usuario"
        '
        'panelPermisos
        '
        Me.panelPermisos.BackColor = System.Drawing.SystemColors.Control
        Me.panelPermisos.Controls.Add(Me.ebPermisos)
        Me.panelPermisos.Controls.Add(Me.ToolStrip3)
        Me.panelPermisos.Location = New System.Drawing.Point(989, 33)
        Me.panelPermisos.Margin = New System.Windows.Forms.Padding(4)
        Me.panelPermisos.Name = "panelPermisos"
        Me.panelPermisos.Size = New System.Drawing.Size(356, 497)
        Me.panelPermisos.TabIndex = 29
        '
        'ebPermisos
        '
        Me.ebPermisos.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ebPermisos.BackColor = System.Drawing.SystemColors.Control
        Me.ebPermisos.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ebPermisos.BackStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebPermisos.BackStyle.BackColorGradientAngle = 90
        Me.ebPermisos.GroupImages = Nothing
        Me.ebPermisos.Groups.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ebGrupoSistema, Me.ebgOperacion, Me.ebgRondas})
        Me.ebPermisos.Images = Nothing
        Me.ebPermisos.Location = New System.Drawing.Point(15, 34)
        Me.ebPermisos.Margin = New System.Windows.Forms.Padding(4)
        Me.ebPermisos.Name = "ebPermisos"
        Me.ebPermisos.Size = New System.Drawing.Size(320, 459)
        Me.ebPermisos.TabIndex = 37
        Me.ebPermisos.ThemeAware = True
        '
        'ebGrupoSistema
        '
        Me.ebGrupoSistema.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebGrupoSistema.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoSistema.BackStyle.BorderBottomWidth = 1
        Me.ebGrupoSistema.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebGrupoSistema.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoSistema.BackStyle.BorderLeftWidth = 1
        Me.ebGrupoSistema.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebGrupoSistema.BackStyle.BorderRightWidth = 1
        Me.ebGrupoSistema.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebGrupoSistema.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebGrupoSistema.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebGrupoSistema.Expanded = True
        Me.ebGrupoSistema.ExpandForeColor = System.Drawing.Color.White
        Me.ebGrupoSistema.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebGrupoSistema.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebGrupoSistema.ExpandHotForeColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebGrupoSistema.Name = "ebGrupoSistema"
        Me.ebGrupoSistema.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkCFG, Me.chkUsuarios})
        Me.ebGrupoSistema.Text = "Sistema"
        Me.ebGrupoSistema.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.ebGrupoSistema.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ebGrupoSistema.TitleHotStyle.CornerDiameter = 3
        Me.ebGrupoSistema.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoSistema.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoSistema.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebGrupoSistema.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.ebGrupoSistema.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ebGrupoSistema.TitleStyle.CornerDiameter = 3
        Me.ebGrupoSistema.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoSistema.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebGrupoSistema.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebGrupoSistema.XPSpecialGroup = True
        '
        'chkCFG
        '
        Me.chkCFG.Name = "chkCFG"
        Me.chkCFG.Text = "Parametros"
        Me.chkCFG.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkCFG.ThemeAware = True
        '
        'chkUsuarios
        '
        Me.chkUsuarios.Name = "chkUsuarios"
        Me.chkUsuarios.Text = "Usuarios"
        Me.chkUsuarios.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkUsuarios.ThemeAware = True
        '
        'ebgOperacion
        '
        Me.ebgOperacion.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebgOperacion.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgOperacion.BackStyle.BorderBottomWidth = 1
        Me.ebgOperacion.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgOperacion.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgOperacion.BackStyle.BorderLeftWidth = 1
        Me.ebgOperacion.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgOperacion.BackStyle.BorderRightWidth = 1
        Me.ebgOperacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgOperacion.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebgOperacion.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebgOperacion.Expanded = True
        Me.ebgOperacion.ExpandForeColor = System.Drawing.Color.White
        Me.ebgOperacion.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebgOperacion.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebgOperacion.ExpandHotForeColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebgOperacion.Name = "ebgOperacion"
        Me.ebgOperacion.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkEquipos, Me.chkTouchs, Me.chkLeer, Me.chkBorrar, Me.chkFechaHora, Me.chkInhabilitar, Me.chkHabilitar, Me.chkNumerar, Me.chkReset, Me.chkFichadas})
        Me.ebgOperacion.Text = "Operacion basica"
        Me.ebgOperacion.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.ebgOperacion.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ebgOperacion.TitleHotStyle.CornerDiameter = 3
        Me.ebgOperacion.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgOperacion.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgOperacion.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebgOperacion.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.ebgOperacion.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ebgOperacion.TitleStyle.CornerDiameter = 3
        Me.ebgOperacion.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgOperacion.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgOperacion.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebgOperacion.XPSpecialGroup = True
        '
        'chkEquipos
        '
        Me.chkEquipos.Name = "chkEquipos"
        Me.chkEquipos.Text = "Equipos"
        Me.chkEquipos.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkEquipos.ThemeAware = True
        '
        'chkTouchs
        '
        Me.chkTouchs.Name = "chkTouchs"
        Me.chkTouchs.Text = "Puntos de control"
        Me.chkTouchs.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkTouchs.ThemeAware = True
        '
        'chkLeer
        '
        Me.chkLeer.Name = "chkLeer"
        Me.chkLeer.Text = "Comunicacion Leer"
        Me.chkLeer.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkLeer.ThemeAware = True
        '
        'chkBorrar
        '
        Me.chkBorrar.Name = "chkBorrar"
        Me.chkBorrar.Text = "Comunicacion Borrar"
        Me.chkBorrar.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkBorrar.ThemeAware = True
        '
        'chkFechaHora
        '
        Me.chkFechaHora.Name = "chkFechaHora"
        Me.chkFechaHora.Text = "Comunicacion Fecha y Hora"
        Me.chkFechaHora.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkFechaHora.ThemeAware = True
        '
        'chkInhabilitar
        '
        Me.chkInhabilitar.Name = "chkInhabilitar"
        Me.chkInhabilitar.Text = "Comunicacion Inhabilitar"
        Me.chkInhabilitar.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkInhabilitar.ThemeAware = True
        '
        'chkHabilitar
        '
        Me.chkHabilitar.Name = "chkHabilitar"
        Me.chkHabilitar.Text = "Comunicacion Habilitar"
        Me.chkHabilitar.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkHabilitar.ThemeAware = True
        '
        'chkNumerar
        '
        Me.chkNumerar.Name = "chkNumerar"
        Me.chkNumerar.Text = "Comunicacion Numerar"
        Me.chkNumerar.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkNumerar.ThemeAware = True
        '
        'chkReset
        '
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Text = "Comunicacion Reset"
        Me.chkReset.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkReset.ThemeAware = True
        '
        'chkFichadas
        '
        Me.chkFichadas.Name = "chkFichadas"
        Me.chkFichadas.Text = "Registors"
        Me.chkFichadas.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkFichadas.ThemeAware = True
        '
        'ebgRondas
        '
        Me.ebgRondas.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebgRondas.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgRondas.BackStyle.BorderBottomWidth = 1
        Me.ebgRondas.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgRondas.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgRondas.BackStyle.BorderLeftWidth = 1
        Me.ebgRondas.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgRondas.BackStyle.BorderRightWidth = 1
        Me.ebgRondas.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgRondas.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebgRondas.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebgRondas.Expanded = True
        Me.ebgRondas.ExpandForeColor = System.Drawing.Color.White
        Me.ebgRondas.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebgRondas.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebgRondas.ExpandHotForeColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebgRondas.Name = "ebgRondas"
        Me.ebgRondas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSerenos, Me.chkRecorridos, Me.chkRondas, Me.chkProcesar})
        Me.ebgRondas.Text = "Control de Rondas"
        Me.ebgRondas.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.ebgRondas.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ebgRondas.TitleHotStyle.CornerDiameter = 3
        Me.ebgRondas.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgRondas.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgRondas.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebgRondas.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.ebgRondas.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ebgRondas.TitleStyle.CornerDiameter = 3
        Me.ebgRondas.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgRondas.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgRondas.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebgRondas.Visible = False
        Me.ebgRondas.XPSpecialGroup = True
        '
        'chkSerenos
        '
        Me.chkSerenos.Name = "chkSerenos"
        Me.chkSerenos.Text = "Serenos"
        Me.chkSerenos.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkSerenos.ThemeAware = True
        '
        'chkRecorridos
        '
        Me.chkRecorridos.Name = "chkRecorridos"
        Me.chkRecorridos.Text = "Recorridos"
        Me.chkRecorridos.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkRecorridos.ThemeAware = True
        '
        'chkRondas
        '
        Me.chkRondas.Name = "chkRondas"
        Me.chkRondas.Text = "Rondas"
        Me.chkRondas.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkRondas.ThemeAware = True
        '
        'chkProcesar
        '
        Me.chkProcesar.Name = "chkProcesar"
        Me.chkProcesar.Text = "Procesar rondas"
        Me.chkProcesar.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkProcesar.ThemeAware = True
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.ToolStripSeparator1, Me.ToolStripLabel5, Me.ToolStripSeparator2, Me.ToolStripLabel6})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(356, 25)
        Me.ToolStrip3.TabIndex = 29
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripLabel4.Text = "     Permisos                    "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.ToolStripLabel5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel5.IsLink = True
        Me.ToolStripLabel5.LinkColor = System.Drawing.Color.White
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripLabel5.Text = "Todos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripLabel6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ToolStripLabel6.IsLink = True
        Me.ToolStripLabel6.LinkColor = System.Drawing.Color.White
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabel6.Text = "Ninguno"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccionesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1356, 28)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AccionesToolStripMenuItem
        '
        Me.AccionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmBaja, Me.tsmEditar, Me.tsmGrabar, Me.ToolStripMenuItem1, Me.SeleccionarTodosToolStripMenuItem, Me.SeleccionarNingunoToolStripMenuItem, Me.ToolStripMenuItem2, Me.SalirToolStripMenuItem})
        Me.AccionesToolStripMenuItem.Name = "AccionesToolStripMenuItem"
        Me.AccionesToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.AccionesToolStripMenuItem.Text = "Menu"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmNuevo.Size = New System.Drawing.Size(161, 26)
        Me.tsmNuevo.Text = "Nuevo"
        '
        'tsmBaja
        '
        Me.tsmBaja.Name = "tsmBaja"
        Me.tsmBaja.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmBaja.Size = New System.Drawing.Size(161, 26)
        Me.tsmBaja.Text = "Borrar"
        '
        'tsmEditar
        '
        Me.tsmEditar.Name = "tsmEditar"
        Me.tsmEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmEditar.Size = New System.Drawing.Size(161, 26)
        Me.tsmEditar.Text = "Editar"
        '
        'tsmGrabar
        '
        Me.tsmGrabar.Name = "tsmGrabar"
        Me.tsmGrabar.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.tsmGrabar.Size = New System.Drawing.Size(161, 26)
        Me.tsmGrabar.Text = "Grabar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(158, 6)
        '
        'SeleccionarTodosToolStripMenuItem
        '
        Me.SeleccionarTodosToolStripMenuItem.Name = "SeleccionarTodosToolStripMenuItem"
        Me.SeleccionarTodosToolStripMenuItem.Size = New System.Drawing.Size(161, 26)
        Me.SeleccionarTodosToolStripMenuItem.Text = "Todos"
        '
        'SeleccionarNingunoToolStripMenuItem
        '
        Me.SeleccionarNingunoToolStripMenuItem.Name = "SeleccionarNingunoToolStripMenuItem"
        Me.SeleccionarNingunoToolStripMenuItem.Size = New System.Drawing.Size(161, 26)
        Me.SeleccionarNingunoToolStripMenuItem.Text = "Ninguno"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(158, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(161, 26)
        Me.SalirToolStripMenuItem.Text = "Sallir"
        '
        'formUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(1356, 630)
        Me.Controls.Add(Me.panelPermisos)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.panelDatos)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "formUsuarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM de Usuarios"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.panelDatos.ResumeLayout(False)
        Me.panelDatos.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelPermisos.ResumeLayout(False)
        Me.panelPermisos.PerformLayout()
        CType(Me.ebPermisos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents panelDatos As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbBuscarPor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lvUsuarios As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents AccionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtDato As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtId As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtClave As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtLogin As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtApellido As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeleccionarTodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionarNingunoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmNinguno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmBaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelPermisos As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ebPermisos As DevComponents.DotNetBar.ExplorerBar
    Friend WithEvents ebGrupoSistema As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents ebgOperacion As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents chkCFG As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkEquipos As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkTouchs As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkLeer As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkFechaHora As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkReset As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkUsuarios As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkBorrar As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkFichadas As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkInhabilitar As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents lblLstLogin As System.Windows.Forms.Label
    Friend WithEvents lblLstNombre As System.Windows.Forms.Label
    Friend WithEvents lblLstApellido As System.Windows.Forms.Label
    Friend WithEvents lblLstID As System.Windows.Forms.Label
    Friend WithEvents chkHabilitar As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkNumerar As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ebgRondas As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents chkSerenos As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkRecorridos As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkRondas As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkProcesar As DevComponents.DotNetBar.CheckBoxItem
End Class
