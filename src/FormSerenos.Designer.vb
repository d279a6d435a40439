<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSerenos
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
        Me.panelRegistros = New System.Windows.Forms.Panel()
        Me.lblDocumento = New DevComponents.DotNetBar.LabelX()
        Me.lblApynom = New DevComponents.DotNetBar.LabelX()
        Me.lblID = New DevComponents.DotNetBar.LabelX()
        Me.lvSerenos = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnTodos = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNinguno = New System.Windows.Forms.ToolStripLabel()
        Me.PanelDatos = New System.Windows.Forms.Panel()
        Me.txtObs = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtDir = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txtTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.txtDoc = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtApynom = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctsmTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmNinguno = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelRegistros.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelDatos.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelRegistros
        '
        Me.panelRegistros.BackColor = System.Drawing.SystemColors.Control
        Me.panelRegistros.Controls.Add(Me.lblDocumento)
        Me.panelRegistros.Controls.Add(Me.lblApynom)
        Me.panelRegistros.Controls.Add(Me.lblID)
        Me.panelRegistros.Controls.Add(Me.lvSerenos)
        Me.panelRegistros.Controls.Add(Me.ToolStrip1)
        Me.panelRegistros.Location = New System.Drawing.Point(13, 27)
        Me.panelRegistros.Margin = New System.Windows.Forms.Padding(4)
        Me.panelRegistros.Name = "panelRegistros"
        Me.panelRegistros.Size = New System.Drawing.Size(585, 502)
        Me.panelRegistros.TabIndex = 1
        '
        'lblDocumento
        '
        Me.lblDocumento.AutoSize = True
        Me.lblDocumento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocumento.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDocumento.Location = New System.Drawing.Point(391, 29)
        Me.lblDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDocumento.Name = "lblDocumento"
        Me.lblDocumento.Size = New System.Drawing.Size(82, 19)
        Me.lblDocumento.TabIndex = 5
        Me.lblDocumento.Text = "Documento"
        Me.lblDocumento.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblApynom
        '
        Me.lblApynom.AutoSize = True
        Me.lblApynom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblApynom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApynom.ForeColor = System.Drawing.Color.DarkRed
        Me.lblApynom.Location = New System.Drawing.Point(53, 29)
        Me.lblApynom.Margin = New System.Windows.Forms.Padding(4)
        Me.lblApynom.Name = "lblApynom"
        Me.lblApynom.Size = New System.Drawing.Size(60, 19)
        Me.lblApynom.TabIndex = 4
        Me.lblApynom.Text = "Persona"
        Me.lblApynom.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID.ForeColor = System.Drawing.Color.DarkRed
        Me.lblID.Location = New System.Drawing.Point(15, 29)
        Me.lblID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(18, 19)
        Me.lblID.TabIndex = 3
        Me.lblID.Text = "ID"
        Me.lblID.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lvSerenos
        '
        Me.lvSerenos.Border.BorderColor = System.Drawing.Color.Red
        Me.lvSerenos.Border.BorderColor2 = System.Drawing.Color.Red
        Me.lvSerenos.Border.Class = "ListViewBorder"
        Me.lvSerenos.CheckBoxes = True
        Me.lvSerenos.FullRowSelect = True
        Me.lvSerenos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvSerenos.Location = New System.Drawing.Point(4, 51)
        Me.lvSerenos.Margin = New System.Windows.Forms.Padding(4)
        Me.lvSerenos.Name = "lvSerenos"
        Me.lvSerenos.Size = New System.Drawing.Size(577, 451)
        Me.lvSerenos.TabIndex = 1
        Me.lvSerenos.UseCompatibleStateImageBehavior = False
        Me.lvSerenos.View = System.Windows.Forms.View.Details
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTodos, Me.ToolStripSeparator1, Me.btnNinguno})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(585, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnTodos
        '
        Me.btnTodos.IsLink = True
        Me.btnTodos.LinkColor = System.Drawing.Color.White
        Me.btnTodos.Name = "btnTodos"
        Me.btnTodos.Size = New System.Drawing.Size(48, 22)
        Me.btnTodos.Text = "Todas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnNinguno
        '
        Me.btnNinguno.IsLink = True
        Me.btnNinguno.LinkColor = System.Drawing.Color.White
        Me.btnNinguno.Name = "btnNinguno"
        Me.btnNinguno.Size = New System.Drawing.Size(65, 22)
        Me.btnNinguno.Text = "Ninguna"
        '
        'PanelDatos
        '
        Me.PanelDatos.BackColor = System.Drawing.SystemColors.Control
        Me.PanelDatos.Controls.Add(Me.txtObs)
        Me.PanelDatos.Controls.Add(Me.LabelX6)
        Me.PanelDatos.Controls.Add(Me.txtDir)
        Me.PanelDatos.Controls.Add(Me.LabelX5)
        Me.PanelDatos.Controls.Add(Me.txtTel)
        Me.PanelDatos.Controls.Add(Me.LabelX4)
        Me.PanelDatos.Controls.Add(Me.txtDoc)
        Me.PanelDatos.Controls.Add(Me.LabelX3)
        Me.PanelDatos.Controls.Add(Me.txtID)
        Me.PanelDatos.Controls.Add(Me.txtApynom)
        Me.PanelDatos.Controls.Add(Me.LabelX2)
        Me.PanelDatos.Controls.Add(Me.LabelX1)
        Me.PanelDatos.Controls.Add(Me.ToolStrip2)
        Me.PanelDatos.Location = New System.Drawing.Point(606, 27)
        Me.PanelDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelDatos.Name = "PanelDatos"
        Me.PanelDatos.Size = New System.Drawing.Size(567, 502)
        Me.PanelDatos.TabIndex = 2
        '
        'txtObs
        '
        Me.txtObs.Border.Class = "TextBoxBorder"
        Me.txtObs.Location = New System.Drawing.Point(181, 270)
        Me.txtObs.Margin = New System.Windows.Forms.Padding(4)
        Me.txtObs.Multiline = True
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(362, 131)
        Me.txtObs.TabIndex = 17
        '
        'LabelX6
        '
        Me.LabelX6.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX6.Location = New System.Drawing.Point(35, 275)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(115, 17)
        Me.LabelX6.TabIndex = 16
        Me.LabelX6.Text = "Observaciones"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtDir
        '
        Me.txtDir.Border.Class = "TextBoxBorder"
        Me.txtDir.Location = New System.Drawing.Point(181, 229)
        Me.txtDir.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDir.Name = "txtDir"
        Me.txtDir.Size = New System.Drawing.Size(362, 22)
        Me.txtDir.TabIndex = 15
        '
        'LabelX5
        '
        Me.LabelX5.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX5.Location = New System.Drawing.Point(35, 234)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(115, 17)
        Me.LabelX5.TabIndex = 14
        Me.LabelX5.Text = "Direccion"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtTel
        '
        Me.txtTel.Border.Class = "TextBoxBorder"
        Me.txtTel.Location = New System.Drawing.Point(181, 189)
        Me.txtTel.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(141, 22)
        Me.txtTel.TabIndex = 13
        '
        'LabelX4
        '
        Me.LabelX4.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX4.Location = New System.Drawing.Point(35, 194)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(115, 17)
        Me.LabelX4.TabIndex = 12
        Me.LabelX4.Text = "Telefono"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtDoc
        '
        Me.txtDoc.Border.Class = "TextBoxBorder"
        Me.txtDoc.Location = New System.Drawing.Point(181, 148)
        Me.txtDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(141, 22)
        Me.txtDoc.TabIndex = 11
        '
        'LabelX3
        '
        Me.LabelX3.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX3.Location = New System.Drawing.Point(66, 153)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(84, 17)
        Me.LabelX3.TabIndex = 10
        Me.LabelX3.Text = "Documento"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtID
        '
        Me.txtID.Border.Class = "TextBoxBorder"
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(181, 63)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(83, 22)
        Me.txtID.TabIndex = 9
        '
        'txtApynom
        '
        Me.txtApynom.Border.Class = "TextBoxBorder"
        Me.txtApynom.Location = New System.Drawing.Point(181, 105)
        Me.txtApynom.Margin = New System.Windows.Forms.Padding(4)
        Me.txtApynom.Name = "txtApynom"
        Me.txtApynom.Size = New System.Drawing.Size(362, 22)
        Me.txtApynom.TabIndex = 8
        '
        'LabelX2
        '
        Me.LabelX2.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX2.Location = New System.Drawing.Point(35, 110)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(115, 17)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Apellido y nombre"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        Me.LabelX1.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX1.Location = New System.Drawing.Point(66, 68)
        Me.LabelX1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(84, 17)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "ID"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(567, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(123, 22)
        Me.ToolStripLabel1.Text = "Datos del Sereno"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.btnNuevo)
        Me.Panel3.Controls.Add(Me.btnGrabar)
        Me.Panel3.Controls.Add(Me.btnCancelar)
        Me.Panel3.Controls.Add(Me.btnBorrar)
        Me.Panel3.Controls.Add(Me.btnSalir)
        Me.Panel3.Location = New System.Drawing.Point(17, 537)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1160, 74)
        Me.Panel3.TabIndex = 3
        '
        'btnNuevo
        '
        Me.btnNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevo.ForeColor = System.Drawing.Color.DarkRed
        Me.btnNuevo.Location = New System.Drawing.Point(605, 0)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(101, 72)
        Me.btnNuevo.TabIndex = 4
        Me.btnNuevo.Text = "&Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnGrabar
        '
        Me.btnGrabar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGrabar.ForeColor = System.Drawing.Color.DarkRed
        Me.btnGrabar.Location = New System.Drawing.Point(714, 0)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(101, 72)
        Me.btnGrabar.TabIndex = 3
        Me.btnGrabar.Text = "&Grabar"
        Me.btnGrabar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.ForeColor = System.Drawing.Color.DarkRed
        Me.btnCancelar.Location = New System.Drawing.Point(824, 0)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(101, 72)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnBorrar
        '
        Me.btnBorrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorrar.ForeColor = System.Drawing.Color.DarkRed
        Me.btnBorrar.Location = New System.Drawing.Point(934, 0)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(101, 72)
        Me.btnBorrar.TabIndex = 1
        Me.btnBorrar.Text = "&Borrar"
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.ForeColor = System.Drawing.Color.DarkRed
        Me.btnSalir.Location = New System.Drawing.Point(1043, 0)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(101, 72)
        Me.btnSalir.TabIndex = 0
        Me.btnSalir.Text = "&Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1189, 28)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmEditar, Me.tsmBorrar, Me.ToolStripMenuItem1, Me.tsmGrabar, Me.tsmCancelar, Me.ToolStripMenuItem2, Me.tsmSalir})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(58, 24)
        Me.MenuToolStripMenuItem.Text = "Menu"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.Size = New System.Drawing.Size(141, 26)
        Me.tsmNuevo.Text = "Nueva"
        '
        'tsmEditar
        '
        Me.tsmEditar.Name = "tsmEditar"
        Me.tsmEditar.Size = New System.Drawing.Size(141, 26)
        Me.tsmEditar.Text = "Editar"
        '
        'tsmBorrar
        '
        Me.tsmBorrar.Name = "tsmBorrar"
        Me.tsmBorrar.Size = New System.Drawing.Size(141, 26)
        Me.tsmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(138, 6)
        '
        'tsmGrabar
        '
        Me.tsmGrabar.Name = "tsmGrabar"
        Me.tsmGrabar.Size = New System.Drawing.Size(141, 26)
        Me.tsmGrabar.Text = "Grabar"
        '
        'tsmCancelar
        '
        Me.tsmCancelar.Name = "tsmCancelar"
        Me.tsmCancelar.Size = New System.Drawing.Size(141, 26)
        Me.tsmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(138, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(141, 26)
        Me.tsmSalir.Text = "Salir"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctsmNuevo, Me.ctsmEditar, Me.ctsmBorrar, Me.ToolStripMenuItem3, Me.ctsmGrabar, Me.ctsmCancelar, Me.ToolStripMenuItem5, Me.ctsmTodos, Me.ctsmNinguno})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 184)
        '
        'ctsmNuevo
        '
        Me.ctsmNuevo.Name = "ctsmNuevo"
        Me.ctsmNuevo.Size = New System.Drawing.Size(135, 24)
        Me.ctsmNuevo.Text = "Nueva"
        '
        'ctsmEditar
        '
        Me.ctsmEditar.Name = "ctsmEditar"
        Me.ctsmEditar.Size = New System.Drawing.Size(135, 24)
        Me.ctsmEditar.Text = "Editar"
        '
        'ctsmBorrar
        '
        Me.ctsmBorrar.Name = "ctsmBorrar"
        Me.ctsmBorrar.Size = New System.Drawing.Size(135, 24)
        Me.ctsmBorrar.Text = "Borrar"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(132, 6)
        '
        'ctsmGrabar
        '
        Me.ctsmGrabar.Name = "ctsmGrabar"
        Me.ctsmGrabar.Size = New System.Drawing.Size(135, 24)
        Me.ctsmGrabar.Text = "Grabar"
        '
        'ctsmCancelar
        '
        Me.ctsmCancelar.Name = "ctsmCancelar"
        Me.ctsmCancelar.Size = New System.Drawing.Size(135, 24)
        Me.ctsmCancelar.Text = "Cancelar"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(132, 6)
        '
        'ctsmTodos
        '
        Me.ctsmTodos.Name = "ctsmTodos"
        Me.ctsmTodos.Size = New System.Drawing.Size(135, 24)
        Me.ctsmTodos.Text = "Todas"
        '
        'ctsmNinguno
        '
        Me.ctsmNinguno.Name = "ctsmNinguno"
        Me.ctsmNinguno.Size = New System.Drawing.Size(135, 24)
        Me.ctsmNinguno.Text = "Ninguna"
        '
        'FormSerenos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1189, 624)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelDatos)
        Me.Controls.Add(Me.panelRegistros)
        Me.Name = "FormSerenos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM Serenos"
        Me.panelRegistros.ResumeLayout(False)
        Me.panelRegistros.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelDatos.ResumeLayout(False)
        Me.PanelDatos.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelRegistros As System.Windows.Forms.Panel
    Friend WithEvents lblDocumento As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblApynom As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblID As DevComponents.DotNetBar.LabelX
    Friend WithEvents lvSerenos As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnTodos As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNinguno As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PanelDatos As System.Windows.Forms.Panel
    Friend WithEvents txtDoc As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtID As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtApynom As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctsmTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmNinguno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtObs As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtDir As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtTel As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX

End Class
