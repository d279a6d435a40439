<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRondas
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.PanelDatos = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDomingo = New System.Windows.Forms.CheckBox()
        Me.chkSabado = New System.Windows.Forms.CheckBox()
        Me.chkViernes = New System.Windows.Forms.CheckBox()
        Me.chkJueves = New System.Windows.Forms.CheckBox()
        Me.chkMiercoles = New System.Windows.Forms.CheckBox()
        Me.chkMartes = New System.Windows.Forms.CheckBox()
        Me.chkLunes = New System.Windows.Forms.CheckBox()
        Me.txtVec = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtFre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCom = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbSerenos = New System.Windows.Forms.ComboBox()
        Me.cbRecorridos = New System.Windows.Forms.ComboBox()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDes = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.panelRegistros = New System.Windows.Forms.Panel()
        Me.lblDescripcion = New DevComponents.DotNetBar.LabelX()
        Me.lblID = New DevComponents.DotNetBar.LabelX()
        Me.lvRondas = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnTodos = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNinguno = New System.Windows.Forms.ToolStripLabel()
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
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmBorrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctsmGrabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmCancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctsmTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctsmNinguno = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDias = New DevComponents.DotNetBar.LabelX()
        Me.lblComienzo = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.Panel3.SuspendLayout()
        Me.PanelDatos.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelRegistros.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.btnNuevo)
        Me.Panel3.Controls.Add(Me.btnGrabar)
        Me.Panel3.Controls.Add(Me.btnCancelar)
        Me.Panel3.Controls.Add(Me.btnBorrar)
        Me.Panel3.Controls.Add(Me.btnSalir)
        Me.Panel3.Location = New System.Drawing.Point(23, 545)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1160, 74)
        Me.Panel3.TabIndex = 9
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
        'PanelDatos
        '
        Me.PanelDatos.BackColor = System.Drawing.SystemColors.Control
        Me.PanelDatos.Controls.Add(Me.GroupBox1)
        Me.PanelDatos.Controls.Add(Me.txtVec)
        Me.PanelDatos.Controls.Add(Me.txtFre)
        Me.PanelDatos.Controls.Add(Me.txtCom)
        Me.PanelDatos.Controls.Add(Me.cbSerenos)
        Me.PanelDatos.Controls.Add(Me.cbRecorridos)
        Me.PanelDatos.Controls.Add(Me.LabelX8)
        Me.PanelDatos.Controls.Add(Me.LabelX9)
        Me.PanelDatos.Controls.Add(Me.LabelX4)
        Me.PanelDatos.Controls.Add(Me.LabelX5)
        Me.PanelDatos.Controls.Add(Me.LabelX3)
        Me.PanelDatos.Controls.Add(Me.txtID)
        Me.PanelDatos.Controls.Add(Me.txtDes)
        Me.PanelDatos.Controls.Add(Me.LabelX2)
        Me.PanelDatos.Controls.Add(Me.LabelX1)
        Me.PanelDatos.Controls.Add(Me.ToolStrip2)
        Me.PanelDatos.Location = New System.Drawing.Point(612, 35)
        Me.PanelDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelDatos.Name = "PanelDatos"
        Me.PanelDatos.Size = New System.Drawing.Size(567, 502)
        Me.PanelDatos.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDomingo)
        Me.GroupBox1.Controls.Add(Me.chkSabado)
        Me.GroupBox1.Controls.Add(Me.chkViernes)
        Me.GroupBox1.Controls.Add(Me.chkJueves)
        Me.GroupBox1.Controls.Add(Me.chkMiercoles)
        Me.GroupBox1.Controls.Add(Me.chkMartes)
        Me.GroupBox1.Controls.Add(Me.chkLunes)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox1.Location = New System.Drawing.Point(312, 244)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(219, 220)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Dias "
        '
        'chkDomingo
        '
        Me.chkDomingo.AutoSize = True
        Me.chkDomingo.Location = New System.Drawing.Point(46, 188)
        Me.chkDomingo.Name = "chkDomingo"
        Me.chkDomingo.Size = New System.Drawing.Size(86, 21)
        Me.chkDomingo.TabIndex = 6
        Me.chkDomingo.Text = "Domingo"
        Me.chkDomingo.UseVisualStyleBackColor = True
        '
        'chkSabado
        '
        Me.chkSabado.AutoSize = True
        Me.chkSabado.Location = New System.Drawing.Point(46, 161)
        Me.chkSabado.Name = "chkSabado"
        Me.chkSabado.Size = New System.Drawing.Size(79, 21)
        Me.chkSabado.TabIndex = 5
        Me.chkSabado.Text = "Sabado"
        Me.chkSabado.UseVisualStyleBackColor = True
        '
        'chkViernes
        '
        Me.chkViernes.AutoSize = True
        Me.chkViernes.Location = New System.Drawing.Point(46, 134)
        Me.chkViernes.Name = "chkViernes"
        Me.chkViernes.Size = New System.Drawing.Size(78, 21)
        Me.chkViernes.TabIndex = 4
        Me.chkViernes.Text = "Vierens"
        Me.chkViernes.UseVisualStyleBackColor = True
        '
        'chkJueves
        '
        Me.chkJueves.AutoSize = True
        Me.chkJueves.Location = New System.Drawing.Point(46, 107)
        Me.chkJueves.Name = "chkJueves"
        Me.chkJueves.Size = New System.Drawing.Size(75, 21)
        Me.chkJueves.TabIndex = 3
        Me.chkJueves.Text = "Jueves"
        Me.chkJueves.UseVisualStyleBackColor = True
        '
        'chkMiercoles
        '
        Me.chkMiercoles.AutoSize = True
        Me.chkMiercoles.Location = New System.Drawing.Point(46, 80)
        Me.chkMiercoles.Name = "chkMiercoles"
        Me.chkMiercoles.Size = New System.Drawing.Size(90, 21)
        Me.chkMiercoles.TabIndex = 2
        Me.chkMiercoles.Text = "Miercoles"
        Me.chkMiercoles.UseVisualStyleBackColor = True
        '
        'chkMartes
        '
        Me.chkMartes.AutoSize = True
        Me.chkMartes.Location = New System.Drawing.Point(46, 54)
        Me.chkMartes.Name = "chkMartes"
        Me.chkMartes.Size = New System.Drawing.Size(73, 21)
        Me.chkMartes.TabIndex = 1
        Me.chkMartes.Text = "Martes"
        Me.chkMartes.UseVisualStyleBackColor = True
        '
        'chkLunes
        '
        Me.chkLunes.AutoSize = True
        Me.chkLunes.Location = New System.Drawing.Point(46, 27)
        Me.chkLunes.Name = "chkLunes"
        Me.chkLunes.Size = New System.Drawing.Size(69, 21)
        Me.chkLunes.TabIndex = 0
        Me.chkLunes.Text = "Lunes"
        Me.chkLunes.UseVisualStyleBackColor = True
        '
        'txtVec
        '
        Me.txtVec.Border.Class = "TextBoxBorder"
        Me.txtVec.Location = New System.Drawing.Point(160, 328)
        Me.txtVec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVec.Name = "txtVec"
        Me.txtVec.Size = New System.Drawing.Size(86, 22)
        Me.txtVec.TabIndex = 21
        '
        'txtFre
        '
        Me.txtFre.Border.Class = "TextBoxBorder"
        Me.txtFre.Location = New System.Drawing.Point(160, 283)
        Me.txtFre.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFre.Name = "txtFre"
        Me.txtFre.Size = New System.Drawing.Size(86, 22)
        Me.txtFre.TabIndex = 20
        '
        'txtCom
        '
        Me.txtCom.Border.Class = "TextBoxBorder"
        Me.txtCom.Location = New System.Drawing.Point(157, 244)
        Me.txtCom.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCom.Name = "txtCom"
        Me.txtCom.Size = New System.Drawing.Size(86, 22)
        Me.txtCom.TabIndex = 19
        '
        'cbSerenos
        '
        Me.cbSerenos.FormattingEnabled = True
        Me.cbSerenos.Location = New System.Drawing.Point(157, 193)
        Me.cbSerenos.Name = "cbSerenos"
        Me.cbSerenos.Size = New System.Drawing.Size(375, 24)
        Me.cbSerenos.TabIndex = 18
        '
        'cbRecorridos
        '
        Me.cbRecorridos.FormattingEnabled = True
        Me.cbRecorridos.Location = New System.Drawing.Point(157, 150)
        Me.cbRecorridos.Name = "cbRecorridos"
        Me.cbRecorridos.Size = New System.Drawing.Size(375, 24)
        Me.cbRecorridos.TabIndex = 17
        '
        'LabelX8
        '
        Me.LabelX8.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX8.Location = New System.Drawing.Point(14, 333)
        Me.LabelX8.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(115, 17)
        Me.LabelX8.TabIndex = 14
        Me.LabelX8.Text = "Veces"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX9
        '
        Me.LabelX9.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX9.Location = New System.Drawing.Point(14, 288)
        Me.LabelX9.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(115, 17)
        Me.LabelX9.TabIndex = 13
        Me.LabelX9.Text = "Frecuencia"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX4
        '
        Me.LabelX4.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX4.Location = New System.Drawing.Point(14, 245)
        Me.LabelX4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(115, 17)
        Me.LabelX4.TabIndex = 12
        Me.LabelX4.Text = "Comienzo"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        Me.LabelX5.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX5.Location = New System.Drawing.Point(14, 200)
        Me.LabelX5.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(115, 17)
        Me.LabelX5.TabIndex = 11
        Me.LabelX5.Text = "Sereno"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        Me.LabelX3.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX3.Location = New System.Drawing.Point(14, 155)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(115, 17)
        Me.LabelX3.TabIndex = 10
        Me.LabelX3.Text = "Recorrido"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtID
        '
        Me.txtID.Border.Class = "TextBoxBorder"
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(160, 63)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(83, 22)
        Me.txtID.TabIndex = 9
        '
        'txtDes
        '
        Me.txtDes.Border.Class = "TextBoxBorder"
        Me.txtDes.Location = New System.Drawing.Point(160, 105)
        Me.txtDes.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(373, 22)
        Me.txtDes.TabIndex = 8
        '
        'LabelX2
        '
        Me.LabelX2.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX2.Location = New System.Drawing.Point(14, 110)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(115, 17)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Descripcion"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        Me.LabelX1.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX1.Location = New System.Drawing.Point(45, 68)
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
        Me.ToolStripLabel1.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripLabel1.Text = "Datos de la Ronda"
        '
        'panelRegistros
        '
        Me.panelRegistros.BackColor = System.Drawing.SystemColors.Control
        Me.panelRegistros.Controls.Add(Me.LabelX11)
        Me.panelRegistros.Controls.Add(Me.LabelX10)
        Me.panelRegistros.Controls.Add(Me.lblComienzo)
        Me.panelRegistros.Controls.Add(Me.lblDias)
        Me.panelRegistros.Controls.Add(Me.lblDescripcion)
        Me.panelRegistros.Controls.Add(Me.lblID)
        Me.panelRegistros.Controls.Add(Me.lvRondas)
        Me.panelRegistros.Controls.Add(Me.ToolStrip1)
        Me.panelRegistros.Location = New System.Drawing.Point(19, 35)
        Me.panelRegistros.Margin = New System.Windows.Forms.Padding(4)
        Me.panelRegistros.Name = "panelRegistros"
        Me.panelRegistros.Size = New System.Drawing.Size(585, 502)
        Me.panelRegistros.TabIndex = 7
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDescripcion.Location = New System.Drawing.Point(53, 29)
        Me.lblDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(84, 19)
        Me.lblDescripcion.TabIndex = 4
        Me.lblDescripcion.Text = "Descripcion"
        Me.lblDescripcion.TextAlignment = System.Drawing.StringAlignment.Far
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
        'lvRondas
        '
        '
        '
        '
        Me.lvRondas.Border.BorderColor = System.Drawing.Color.Red
        Me.lvRondas.Border.BorderColor2 = System.Drawing.Color.Red
        Me.lvRondas.Border.Class = "ListViewBorder"
        Me.lvRondas.CheckBoxes = True
        Me.lvRondas.FullRowSelect = True
        Me.lvRondas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvRondas.Location = New System.Drawing.Point(4, 51)
        Me.lvRondas.Margin = New System.Windows.Forms.Padding(4)
        Me.lvRondas.Name = "lvRondas"
        Me.lvRondas.Size = New System.Drawing.Size(577, 451)
        Me.lvRondas.TabIndex = 1
        Me.lvRondas.UseCompatibleStateImageBehavior = False
        Me.lvRondas.View = System.Windows.Forms.View.Details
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
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1207, 28)
        Me.MenuStrip1.TabIndex = 11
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
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(172, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(172, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(135, 24)
        Me.ToolStripMenuItem4.Text = "Nueva"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(135, 24)
        Me.ToolStripMenuItem6.Text = "Editar"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(135, 24)
        Me.ToolStripMenuItem7.Text = "Borrar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(132, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(135, 24)
        Me.ToolStripMenuItem8.Text = "Grabar"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(135, 24)
        Me.ToolStripMenuItem9.Text = "Cancelar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(132, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(135, 24)
        Me.ToolStripMenuItem10.Text = "Todas"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(135, 24)
        Me.ToolStripMenuItem11.Text = "Ninguna"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctsmNuevo, Me.ctsmEditar, Me.ctsmBorrar, Me.ToolStripSeparator4, Me.ctsmGrabar, Me.ctsmCancelar, Me.ToolStripSeparator5, Me.ctsmTodos, Me.ctsmNinguno})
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(132, 6)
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(132, 6)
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
        'lblDias
        '
        Me.lblDias.AutoSize = True
        Me.lblDias.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDias.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDias.Location = New System.Drawing.Point(284, 29)
        Me.lblDias.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(34, 19)
        Me.lblDias.TabIndex = 5
        Me.lblDias.Text = "Dias"
        Me.lblDias.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblComienzo
        '
        Me.lblComienzo.AutoSize = True
        Me.lblComienzo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblComienzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComienzo.ForeColor = System.Drawing.Color.DarkRed
        Me.lblComienzo.Location = New System.Drawing.Point(364, 29)
        Me.lblComienzo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblComienzo.Name = "lblComienzo"
        Me.lblComienzo.Size = New System.Drawing.Size(35, 19)
        Me.lblComienzo.TabIndex = 6
        Me.lblComienzo.Text = "Com"
        Me.lblComienzo.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelX10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX10.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX10.Location = New System.Drawing.Point(435, 29)
        Me.LabelX10.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(34, 19)
        Me.LabelX10.TabIndex = 7
        Me.LabelX10.Text = "Frec"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelX11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX11.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX11.Location = New System.Drawing.Point(497, 29)
        Me.LabelX11.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(46, 19)
        Me.LabelX11.TabIndex = 8
        Me.LabelX11.Text = "Veces"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'FormRondas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1207, 640)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelDatos)
        Me.Controls.Add(Me.panelRegistros)
        Me.Name = "FormRondas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM de Rondas"
        Me.Panel3.ResumeLayout(False)
        Me.PanelDatos.ResumeLayout(False)
        Me.PanelDatos.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelRegistros.ResumeLayout(False)
        Me.panelRegistros.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents PanelDatos As System.Windows.Forms.Panel
    Friend WithEvents txtID As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDes As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents panelRegistros As System.Windows.Forms.Panel
    Friend WithEvents lblDescripcion As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblID As DevComponents.DotNetBar.LabelX
    Friend WithEvents lvRondas As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnTodos As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNinguno As System.Windows.Forms.ToolStripLabel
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
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmBorrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctsmGrabar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmCancelar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctsmTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctsmNinguno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDomingo As System.Windows.Forms.CheckBox
    Friend WithEvents chkSabado As System.Windows.Forms.CheckBox
    Friend WithEvents chkViernes As System.Windows.Forms.CheckBox
    Friend WithEvents chkJueves As System.Windows.Forms.CheckBox
    Friend WithEvents chkMiercoles As System.Windows.Forms.CheckBox
    Friend WithEvents chkMartes As System.Windows.Forms.CheckBox
    Friend WithEvents chkLunes As System.Windows.Forms.CheckBox
    Friend WithEvents txtVec As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtFre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCom As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cbSerenos As System.Windows.Forms.ComboBox
    Friend WithEvents cbRecorridos As System.Windows.Forms.ComboBox
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblComienzo As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDias As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
End Class
