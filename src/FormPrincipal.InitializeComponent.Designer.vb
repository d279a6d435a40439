Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrincipal))
        Me.ebMenu = New DevComponents.DotNetBar.ExplorerBar
        Me.ebgSistema = New DevComponents.DotNetBar.ExplorerBarGroupItem
        Me.btnParametros = New DevComponents.DotNetBar.ButtonItem
        Me.btnUsuarios = New DevComponents.DotNetBar.ButtonItem
        Me.btnAuditoria = New DevComponents.DotNetBar.ButtonItem
        Me.btnSalir = New DevComponents.DotNetBar.ButtonItem
        Me.ebgOperacion = New DevComponents.DotNetBar.ExplorerBarGroupItem
        Me.btnRelojes = New DevComponents.DotNetBar.ButtonItem
        Me.btnTouch = New DevComponents.DotNetBar.ButtonItem
        Me.btnComunicacion = New DevComponents.DotNetBar.ButtonItem
        Me.btnFichadas = New DevComponents.DotNetBar.ButtonItem
        Me.ebgRondas = New DevComponents.DotNetBar.ExplorerBarGroupItem
        Me.btnSerenos = New DevComponents.DotNetBar.ButtonItem
        Me.btnRecorridos = New DevComponents.DotNetBar.ButtonItem
        Me.btnRondas = New DevComponents.DotNetBar.ButtonItem
        Me.btnProcesar = New DevComponents.DotNetBar.ButtonItem
        Me.panelImagenAplicacion = New DevComponents.DotNetBar.PanelEx
        Me.panelLogin = New System.Windows.Forms.Panel
        Me.btnLogin = New System.Windows.Forms.Button
        Me.txtClave = New System.Windows.Forms.TextBox
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblIngresoSistema = New DevComponents.DotNetBar.LabelX
        Me.panelComunicacion = New System.Windows.Forms.Panel
        Me.cbComTouch = New System.Windows.Forms.ComboBox
        Me.cbModelo = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkBorrarAutomatico = New System.Windows.Forms.CheckBox
        Me.chkDuplicado = New System.Windows.Forms.CheckBox
        Me.lblBuscarArchivo = New System.Windows.Forms.LinkLabel
        Me.txtComTimeOut = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnNumerar = New System.Windows.Forms.Button
        Me.txtComNuevoNumero = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkSobrescribir = New System.Windows.Forms.CheckBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.txtComArchivo = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnHabilitar = New System.Windows.Forms.Button
        Me.btnInhabilitar = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkDebug = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.lvResultados = New System.Windows.Forms.ListView
        Me.btnReset = New System.Windows.Forms.Button
        Me.dtpComFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.btnFechaHora = New System.Windows.Forms.Button
        Me.btnBorrar = New System.Windows.Forms.Button
        Me.btnLeer = New System.Windows.Forms.Button
        Me.btnInicializar = New System.Windows.Forms.Button
        Me.txtComNumero = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbComVelocidad = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.cbComPuerto = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblRelojSeleccionado = New System.Windows.Forms.Label
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.panelRelojes = New System.Windows.Forms.FlowLayoutPanel
        Me.panelCFG = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.txtReintentos = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.txtTimeOut = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.btnGrabarCFGSistema = New System.Windows.Forms.Button
        Me.grupoEmpresa = New System.Windows.Forms.GroupBox
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.txtCUIT = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblNombreEmpresa = New DevComponents.DotNetBar.LabelX
        Me.txtEmpresa = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.grupoBD = New System.Windows.Forms.GroupBox
        Me.btnActualizarBD = New System.Windows.Forms.Button
        Me.btnConectarBD = New System.Windows.Forms.Button
        Me.btnRepararBD = New System.Windows.Forms.Button
        Me.btnBuscarBD = New System.Windows.Forms.Button
        Me.rbPG = New System.Windows.Forms.RadioButton
        Me.txtServidorBD = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txtClaveBD = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblClaveBD = New DevComponents.DotNetBar.LabelX
        Me.txtBD = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.rbMSSQL = New System.Windows.Forms.RadioButton
        Me.lblUsuarioBD = New DevComponents.DotNetBar.LabelX
        Me.rbAccess = New System.Windows.Forms.RadioButton
        Me.txtUsuarioBD = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.chkMantenerBD = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.lblServerBD = New DevComponents.DotNetBar.LabelX
        Me.lblBD = New DevComponents.DotNetBar.LabelX
        Me.lblConfiguracionSistema = New DevComponents.DotNetBar.LabelX
        Me.panelPie = New System.Windows.Forms.Panel
        Me.lblBDActual = New System.Windows.Forms.Label
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.puertoSerie = New System.IO.Ports.SerialPort(Me.components)
        Me.timerTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.timerFechaHora = New System.Windows.Forms.Timer(Me.components)
        CType(Me.ebMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLogin.SuspendLayout()
        Me.panelComunicacion.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dtpComFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.panelCFG.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grupoEmpresa.SuspendLayout()
        Me.grupoBD.SuspendLayout()
        Me.panelPie.SuspendLayout()
        Me.SuspendLayout()
        '
        'ebMenu
        '
        Me.ebMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ebMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ebMenu.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebMenu.BackStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebMenu.BackStyle.BackColorGradientAngle = 90
        Me.ebMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebMenu.GroupImages = Nothing
        Me.ebMenu.Groups.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ebgSistema, Me.ebgOperacion, Me.ebgRondas})
        Me.ebMenu.Images = Nothing
        Me.ebMenu.Location = New System.Drawing.Point(7, 183)
        Me.ebMenu.Name = "ebMenu"
        Me.ebMenu.Size = New System.Drawing.Size(237, 505)
        Me.ebMenu.TabIndex = 2
        Me.ebMenu.ThemeAware = True
        '
        'ebgSistema
        '
        Me.ebgSistema.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebgSistema.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgSistema.BackStyle.BorderBottomWidth = 1
        Me.ebgSistema.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgSistema.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgSistema.BackStyle.BorderLeftWidth = 1
        Me.ebgSistema.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgSistema.BackStyle.BorderRightWidth = 1
        Me.ebgSistema.CanCustomize = False
        Me.ebgSistema.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgSistema.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebgSistema.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebgSistema.Expanded = True
        Me.ebgSistema.ExpandForeColor = System.Drawing.Color.White
        Me.ebgSistema.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebgSistema.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebgSistema.ExpandHotForeColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebgSistema.HeaderExpands = False
        Me.ebgSistema.Name = "ebgSistema"
        Me.ebgSistema.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnParametros, Me.btnUsuarios, Me.btnAuditoria, Me.btnSalir})
        Me.ebgSistema.Text = "Sistema"
        Me.ebgSistema.TitleHotStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.ebgSistema.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ebgSistema.TitleHotStyle.CornerDiameter = 3
        Me.ebgSistema.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgSistema.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgSistema.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebgSistema.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.ebgSistema.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ebgSistema.TitleStyle.CornerDiameter = 3
        Me.ebgSistema.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgSistema.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgSistema.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebgSistema.XPSpecialGroup = True
        '
        'btnParametros
        '
        Me.btnParametros.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnParametros.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnParametros.ForeColor = System.Drawing.Color.DarkRed
        Me.btnParametros.HotFontUnderline = True
        Me.btnParametros.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnParametros.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnParametros.Name = "btnParametros"
        Me.btnParametros.Text = "Parametros"
        '
        'btnUsuarios
        '
        Me.btnUsuarios.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnUsuarios.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUsuarios.ForeColor = System.Drawing.Color.DarkRed
        Me.btnUsuarios.HotFontUnderline = True
        Me.btnUsuarios.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnUsuarios.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnUsuarios.Name = "btnUsuarios"
        Me.btnUsuarios.Text = "Usuarios"
        '
        'btnAuditoria
        '
        Me.btnAuditoria.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAuditoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAuditoria.ForeColor = System.Drawing.Color.DarkRed
        Me.btnAuditoria.HotFontUnderline = True
        Me.btnAuditoria.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAuditoria.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnAuditoria.Name = "btnAuditoria"
        Me.btnAuditoria.Text = "Auditoria"
        '
        'btnSalir
        '
        Me.btnSalir.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalir.ForeColor = System.Drawing.Color.DarkRed
        Me.btnSalir.HotFontUnderline = True
        Me.btnSalir.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalir.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Text = "Salir  (cierra la aplicacion)"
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
        Me.ebgOperacion.CanCustomize = False
        Me.ebgOperacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgOperacion.ExpandBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebgOperacion.ExpandBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebgOperacion.Expanded = True
        Me.ebgOperacion.ExpandForeColor = System.Drawing.Color.White
        Me.ebgOperacion.ExpandHotBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.ebgOperacion.ExpandHotBorderColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ebgOperacion.ExpandHotForeColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ebgOperacion.HeaderExpands = False
        Me.ebgOperacion.Name = "ebgOperacion"
        Me.ebgOperacion.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnRelojes, Me.btnTouch, Me.btnComunicacion, Me.btnFichadas})
        Me.ebgOperacion.Text = "Operacion Basica"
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
        'btnRelojes
        '
        Me.btnRelojes.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnRelojes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRelojes.ForeColor = System.Drawing.Color.DarkRed
        Me.btnRelojes.HotFontUnderline = True
        Me.btnRelojes.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRelojes.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnRelojes.Name = "btnRelojes"
        Me.btnRelojes.Text = "Equipos (relojes)"
        '
        'btnTouch
        '
        Me.btnTouch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnTouch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTouch.ForeColor = System.Drawing.Color.DarkRed
        Me.btnTouch.HotFontUnderline = True
        Me.btnTouch.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTouch.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnTouch.Name = "btnTouch"
        Me.btnTouch.Text = "Puntos de control (touchs)"
        '
        'btnComunicacion
        '
        Me.btnComunicacion.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnComunicacion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnComunicacion.ForeColor = System.Drawing.Color.DarkRed
        Me.btnComunicacion.HotFontUnderline = True
        Me.btnComunicacion.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnComunicacion.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnComunicacion.Name = "btnComunicacion"
        Me.btnComunicacion.Text = "Comunicacion con equipos"
        '
        'btnFichadas
        '
        Me.btnFichadas.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnFichadas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFichadas.ForeColor = System.Drawing.Color.DarkRed
        Me.btnFichadas.HotFontUnderline = True
        Me.btnFichadas.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFichadas.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnFichadas.Name = "btnFichadas"
        Me.btnFichadas.Text = "Registros"
        '
        'ebgRondas
        '
        Me.ebgRondas.BackStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ebgRondas.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgRondas.BackStyle.BorderBottomColor = System.Drawing.SystemColors.Window
        Me.ebgRondas.BackStyle.BorderBottomWidth = 1
        Me.ebgRondas.BackStyle.BorderColor = System.Drawing.Color.White
        Me.ebgRondas.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgRondas.BackStyle.BorderLeftColor = System.Drawing.SystemColors.Window
        Me.ebgRondas.BackStyle.BorderLeftWidth = 1
        Me.ebgRondas.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgRondas.BackStyle.BorderRightColor = System.Drawing.SystemColors.Window
        Me.ebgRondas.BackStyle.BorderRightWidth = 1
        Me.ebgRondas.BackStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ebgRondas.BackStyle.BorderTopColor = System.Drawing.SystemColors.Window
        Me.ebgRondas.BackStyle.BorderTopWidth = 1
        Me.ebgRondas.Cursor = System.Windows.Forms.Cursors.Default
        Me.ebgRondas.ExpandBackColor = System.Drawing.SystemColors.Window
        Me.ebgRondas.ExpandBorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ebgRondas.Expanded = True
        Me.ebgRondas.ExpandForeColor = System.Drawing.SystemColors.Highlight
        Me.ebgRondas.ExpandHotBackColor = System.Drawing.SystemColors.Window
        Me.ebgRondas.ExpandHotBorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.ebgRondas.Name = "ebgRondas"
        Me.ebgRondas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnSerenos, Me.btnRecorridos, Me.btnRondas, Me.btnProcesar})
        Me.ebgRondas.Text = "Control de Rondas"
        Me.ebgRondas.TitleHotStyle.BackColor = System.Drawing.SystemColors.Window
        Me.ebgRondas.TitleHotStyle.BackColor2 = System.Drawing.SystemColors.InactiveCaption
        Me.ebgRondas.TitleHotStyle.CornerDiameter = 3
        Me.ebgRondas.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgRondas.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgRondas.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebgRondas.TitleStyle.BackColor = System.Drawing.SystemColors.Window
        Me.ebgRondas.TitleStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ebgRondas.TitleStyle.CornerDiameter = 3
        Me.ebgRondas.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgRondas.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ebgRondas.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ebgRondas.Visible = False
        '
        'btnSerenos
        '
        Me.btnSerenos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnSerenos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSerenos.ForeColor = System.Drawing.Color.DarkRed
        Me.btnSerenos.HotFontUnderline = True
        Me.btnSerenos.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSerenos.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnSerenos.Name = "btnSerenos"
        Me.btnSerenos.Text = "Serenos"
        '
        'btnRecorridos
        '
        Me.btnRecorridos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnRecorridos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRecorridos.ForeColor = System.Drawing.Color.DarkRed
        Me.btnRecorridos.HotFontUnderline = True
        Me.btnRecorridos.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRecorridos.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnRecorridos.Name = "btnRecorridos"
        Me.btnRecorridos.Text = "Recorridos"
        '
        'btnRondas
        '
        Me.btnRondas.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnRondas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRondas.ForeColor = System.Drawing.Color.DarkRed
        Me.btnRondas.HotFontUnderline = True
        Me.btnRondas.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRondas.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnRondas.Name = "btnRondas"
        Me.btnRondas.Text = "Rondas"
        '
        'btnProcesar
        '
        Me.btnProcesar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnProcesar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcesar.ForeColor = System.Drawing.Color.DarkRed
        Me.btnProcesar.HotFontUnderline = True
        Me.btnProcesar.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnProcesar.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Text = "Rondas Cumplidas"
        '
        'panelImagenAplicacion
        '
        Me.panelImagenAplicacion.CanvasColor = System.Drawing.SystemColors.Control
        Me.panelImagenAplicacion.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.panelImagenAplicacion.Location = New System.Drawing.Point(7, 5)
        Me.panelImagenAplicacion.Name = "panelImagenAplicacion"
        Me.panelImagenAplicacion.Size = New System.Drawing.Size(1175, 172)
        Me.panelImagenAplicacion.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.panelImagenAplicacion.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.panelImagenAplicacion.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.panelImagenAplicacion.Style.BackgroundImage = My.Resources.Resources.ImagenSuperior
        Me.panelImagenAplicacion.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.panelImagenAplicacion.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.panelImagenAplicacion.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.panelImagenAplicacion.Style.GradientAngle = 90
        Me.panelImagenAplicacion.TabIndex = 3
        '
        'panelLogin
        '
        Me.panelLogin.BackColor = System.Drawing.SystemColors.Control
        Me.panelLogin.Controls.Add(Me.btnLogin)
        Me.panelLogin.Controls.Add(Me.txtClave)
        Me.panelLogin.Controls.Add(Me.txtUsuario)
        Me.panelLogin.Controls.Add(Me.Label4)
        Me.panelLogin.Controls.Add(Me.Label3)
        Me.panelLogin.Controls.Add(Me.lblIngresoSistema)
        Me.panelLogin.ForeColor = System.Drawing.Color.DarkRed
        Me.panelLogin.Location = New System.Drawing.Point(409, 229)
        Me.panelLogin.Name = "panelLogin"
        Me.panelLogin.Size = New System.Drawing.Size(515, 272)
        Me.panelLogin.TabIndex = 4
        '
        'btnLogin
        '
        Me.btnLogin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogin.Location = New System.Drawing.Point(246, 191)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(126, 56)
        Me.btnLogin.TabIndex = 5
        Me.btnLogin.Text = "Aceptar"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'txtClave
        '
        Me.txtClave.Location = New System.Drawing.Point(222, 129)
        Me.txtClave.Name = "txtClave"
        Me.txtClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtClave.Size = New System.Drawing.Size(120, 22)
        Me.txtClave.TabIndex = 4
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(222, 85)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(120, 22)
        Me.txtUsuario.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(155, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Clave"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(155, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Login"
        '
        'lblIngresoSistema
        '
        Me.lblIngresoSistema.AutoSize = True
        Me.lblIngresoSistema.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIngresoSistema.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblIngresoSistema.Location = New System.Drawing.Point(51, 25)
        Me.lblIngresoSistema.Name = "lblIngresoSistema"
        Me.lblIngresoSistema.Size = New System.Drawing.Size(187, 21)
        Me.lblIngresoSistema.TabIndex = 0
        Me.lblIngresoSistema.Text = "INGRESO AL SISTEMA"
        '
        'panelComunicacion
        '
        Me.panelComunicacion.BackColor = System.Drawing.SystemColors.Control
        Me.panelComunicacion.Controls.Add(Me.cbComTouch)
        Me.panelComunicacion.Controls.Add(Me.cbModelo)
        Me.panelComunicacion.Controls.Add(Me.Label11)
        Me.panelComunicacion.Controls.Add(Me.chkBorrarAutomatico)
        Me.panelComunicacion.Controls.Add(Me.chkDuplicado)
        Me.panelComunicacion.Controls.Add(Me.lblBuscarArchivo)
        Me.panelComunicacion.Controls.Add(Me.txtComTimeOut)
        Me.panelComunicacion.Controls.Add(Me.Label10)
        Me.panelComunicacion.Controls.Add(Me.btnNumerar)
        Me.panelComunicacion.Controls.Add(Me.txtComNuevoNumero)
        Me.panelComunicacion.Controls.Add(Me.Label9)
        Me.panelComunicacion.Controls.Add(Me.chkSobrescribir)
        Me.panelComunicacion.Controls.Add(Me.LinkLabel1)
        Me.panelComunicacion.Controls.Add(Me.txtComArchivo)
        Me.panelComunicacion.Controls.Add(Me.Label8)
        Me.panelComunicacion.Controls.Add(Me.btnHabilitar)
        Me.panelComunicacion.Controls.Add(Me.btnInhabilitar)
        Me.panelComunicacion.Controls.Add(Me.Label7)
        Me.panelComunicacion.Controls.Add(Me.chkDebug)
        Me.panelComunicacion.Controls.Add(Me.Label6)
        Me.panelComunicacion.Controls.Add(Me.ToolStrip4)
        Me.panelComunicacion.Controls.Add(Me.ToolStrip3)
        Me.panelComunicacion.Controls.Add(Me.ToolStrip2)
        Me.panelComunicacion.Controls.Add(Me.lvResultados)
        Me.panelComunicacion.Controls.Add(Me.btnReset)
        Me.panelComunicacion.Controls.Add(Me.dtpComFecha)
        Me.panelComunicacion.Controls.Add(Me.btnFechaHora)
        Me.panelComunicacion.Controls.Add(Me.btnBorrar)
        Me.panelComunicacion.Controls.Add(Me.btnLeer)
        Me.panelComunicacion.Controls.Add(Me.btnInicializar)
        Me.panelComunicacion.Controls.Add(Me.txtComNumero)
        Me.panelComunicacion.Controls.Add(Me.Label5)
        Me.panelComunicacion.Controls.Add(Me.cbComVelocidad)
        Me.panelComunicacion.Controls.Add(Me.Label1)
        Me.panelComunicacion.Controls.Add(Me.ToolStrip1)
        Me.panelComunicacion.Controls.Add(Me.cbComPuerto)
        Me.panelComunicacion.Controls.Add(Me.Label2)
        Me.panelComunicacion.Controls.Add(Me.lblRelojSeleccionado)
        Me.panelComunicacion.Controls.Add(Me.LabelX1)
        Me.panelComunicacion.Controls.Add(Me.panelRelojes)
        Me.panelComunicacion.ForeColor = System.Drawing.Color.DarkRed
        Me.panelComunicacion.Location = New System.Drawing.Point(252, 183)
        Me.panelComunicacion.Name = "panelComunicacion"
        Me.panelComunicacion.Size = New System.Drawing.Size(928, 470)
        Me.panelComunicacion.TabIndex = 5
        '
        'cbComTouch
        '
        Me.cbComTouch.FormattingEnabled = True
        Me.cbComTouch.Location = New System.Drawing.Point(281, 378)
        Me.cbComTouch.Name = "cbComTouch"
        Me.cbComTouch.Size = New System.Drawing.Size(209, 24)
        Me.cbComTouch.TabIndex = 41
        '
        'cbModelo
        '
        Me.cbModelo.FormattingEnabled = True
        Me.cbModelo.Location = New System.Drawing.Point(315, 207)
        Me.cbModelo.Name = "cbModelo"
        Me.cbModelo.Size = New System.Drawing.Size(117, 24)
        Me.cbModelo.TabIndex = 40
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(240, 211)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 17)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Modelo"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkBorrarAutomatico
        '
        Me.chkBorrarAutomatico.AutoSize = True
        Me.chkBorrarAutomatico.Checked = True
        Me.chkBorrarAutomatico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBorrarAutomatico.Location = New System.Drawing.Point(122, 408)
        Me.chkBorrarAutomatico.Name = "chkBorrarAutomatico"
        Me.chkBorrarAutomatico.Size = New System.Drawing.Size(113, 21)
        Me.chkBorrarAutomatico.TabIndex = 38
        Me.chkBorrarAutomatico.Text = "Borrar al leer"
        Me.chkBorrarAutomatico.UseVisualStyleBackColor = True
        '
        'chkDuplicado
        '
        Me.chkDuplicado.AutoSize = True
        Me.chkDuplicado.Location = New System.Drawing.Point(122, 430)
        Me.chkDuplicado.Name = "chkDuplicado"
        Me.chkDuplicado.Size = New System.Drawing.Size(147, 21)
        Me.chkDuplicado.TabIndex = 37
        Me.chkDuplicado.Text = "Control duplicadas"
        Me.chkDuplicado.UseVisualStyleBackColor = True
        Me.chkDuplicado.Visible = False
        '
        'lblBuscarArchivo
        '
        Me.lblBuscarArchivo.AutoSize = True
        Me.lblBuscarArchivo.Location = New System.Drawing.Point(264, 273)
        Me.lblBuscarArchivo.Name = "lblBuscarArchivo"
        Me.lblBuscarArchivo.Size = New System.Drawing.Size(103, 17)
        Me.lblBuscarArchivo.TabIndex = 36
        Me.lblBuscarArchivo.TabStop = True
        Me.lblBuscarArchivo.Text = "Buscar Archivo"
        '
        'txtComTimeOut
        '
        Me.txtComTimeOut.Location = New System.Drawing.Point(484, 141)
        Me.txtComTimeOut.Name = "txtComTimeOut"
        Me.txtComTimeOut.Size = New System.Drawing.Size(92, 22)
        Me.txtComTimeOut.TabIndex = 35
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(481, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 17)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "TimeOut (seg)"
        '
        'btnNumerar
        '
        Me.btnNumerar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnNumerar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumerar.Location = New System.Drawing.Point(504, 408)
        Me.btnNumerar.Name = "btnNumerar"
        Me.btnNumerar.Size = New System.Drawing.Size(81, 51)
        Me.btnNumerar.TabIndex = 33
        Me.btnNumerar.Text = "Numerar"
        Me.btnNumerar.UseVisualStyleBackColor = True
        '
        'txtComNuevoNumero
        '
        Me.txtComNuevoNumero.Location = New System.Drawing.Point(504, 380)
        Me.txtComNuevoNumero.Name = "txtComNuevoNumero"
        Me.txtComNuevoNumero.Size = New System.Drawing.Size(81, 22)
        Me.txtComNuevoNumero.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(501, 360)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 17)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Numero"
        '
        'chkSobrescribir
        '
        Me.chkSobrescribir.AutoSize = True
        Me.chkSobrescribir.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSobrescribir.Location = New System.Drawing.Point(484, 273)
        Me.chkSobrescribir.Name = "chkSobrescribir"
        Me.chkSobrescribir.Size = New System.Drawing.Size(106, 21)
        Me.chkSobrescribir.TabIndex = 30
        Me.chkSobrescribir.Text = "Sobrescribir"
        Me.chkSobrescribir.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(385, 273)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(80, 17)
        Me.LinkLabel1.TabIndex = 29
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ver archivo"
        '
        'txtComArchivo
        '
        Me.txtComArchivo.Location = New System.Drawing.Point(87, 296)
        Me.txtComArchivo.Name = "txtComArchivo"
        Me.txtComArchivo.Size = New System.Drawing.Size(510, 22)
        Me.txtComArchivo.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 296)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 17)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Archivo"
        '
        'btnHabilitar
        '
        Me.btnHabilitar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnHabilitar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHabilitar.Location = New System.Drawing.Point(388, 408)
        Me.btnHabilitar.Name = "btnHabilitar"
        Me.btnHabilitar.Size = New System.Drawing.Size(102, 51)
        Me.btnHabilitar.TabIndex = 26
        Me.btnHabilitar.Text = "Habilitar Touch"
        Me.btnHabilitar.UseVisualStyleBackColor = True
        '
        'btnInhabilitar
        '
        Me.btnInhabilitar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnInhabilitar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInhabilitar.Location = New System.Drawing.Point(279, 408)
        Me.btnInhabilitar.Name = "btnInhabilitar"
        Me.btnInhabilitar.Size = New System.Drawing.Size(99, 51)
        Me.btnInhabilitar.TabIndex = 25
        Me.btnInhabilitar.Text = "Inhabilitar Touch"
        Me.btnInhabilitar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(276, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 17)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Touch"
        '
        'chkDebug
        '
        Me.chkDebug.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDebug.Location = New System.Drawing.Point(607, 25)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(81, 24)
        Me.chkDebug.TabIndex = 22
        Me.chkDebug.Text = "Debug"
        Me.chkDebug.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(590, 364)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 17)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Fecha y hora"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AllowMerge = False
        Me.ToolStrip4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4})
        Me.ToolStrip4.Location = New System.Drawing.Point(15, 325)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(902, 25)
        Me.ToolStrip4.TabIndex = 20
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(92, 22)
        Me.ToolStripLabel4.Text = "Operaciones"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AllowMerge = False
        Me.ToolStrip3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip3.Location = New System.Drawing.Point(238, 52)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(360, 25)
        Me.ToolStrip3.TabIndex = 19
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(147, 22)
        Me.ToolStripLabel3.Text = "Equipo seleccionado"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AllowMerge = False
        Me.ToolStrip2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolStrip2.Location = New System.Drawing.Point(607, 52)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(310, 25)
        Me.ToolStrip2.TabIndex = 18
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripLabel2.Text = "Resultados ..."
        '
        'lvResultados
        '
        Me.lvResultados.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvResultados.Location = New System.Drawing.Point(607, 77)
        Me.lvResultados.Name = "lvResultados"
        Me.lvResultados.Size = New System.Drawing.Size(310, 241)
        Me.lvResultados.TabIndex = 17
        Me.lvResultados.UseCompatibleStateImageBehavior = False
        Me.lvResultados.View = System.Windows.Forms.View.Details
        '
        'btnReset
        '
        Me.btnReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Location = New System.Drawing.Point(812, 364)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(105, 39)
        Me.btnReset.TabIndex = 16
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'dtpComFecha
        '
        Me.dtpComFecha.AutoAdvance = True
        '
        '
        '
        Me.dtpComFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpComFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpComFecha.ButtonDropDown.Visible = True
        Me.dtpComFecha.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpComFecha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dtpComFecha.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpComFecha.Location = New System.Drawing.Point(593, 381)
        '
        '
        '
        Me.dtpComFecha.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.dtpComFecha.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtpComFecha.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpComFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpComFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpComFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpComFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpComFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpComFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpComFecha.MonthCalendar.DisplayMonth = New Date(2018, 9, 1, 0, 0, 0, 0)
        Me.dtpComFecha.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.dtpComFecha.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.dtpComFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpComFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpComFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpComFecha.MonthCalendar.TodayButtonVisible = True
        Me.dtpComFecha.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.dtpComFecha.Name = "dtpComFecha"
        Me.dtpComFecha.Size = New System.Drawing.Size(165, 22)
        Me.dtpComFecha.TabIndex = 15
        '
        'btnFechaHora
        '
        Me.btnFechaHora.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnFechaHora.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFechaHora.Location = New System.Drawing.Point(597, 408)
        Me.btnFechaHora.Name = "btnFechaHora"
        Me.btnFechaHora.Size = New System.Drawing.Size(161, 51)
        Me.btnFechaHora.TabIndex = 14
        Me.btnFechaHora.Text = "Fecha y hora"
        Me.btnFechaHora.UseVisualStyleBackColor = True
        '
        'btnBorrar
        '
        Me.btnBorrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorrar.Location = New System.Drawing.Point(11, 408)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(105, 43)
        Me.btnBorrar.TabIndex = 13
        Me.btnBorrar.Text = "Borrar"
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnLeer
        '
        Me.btnLeer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnLeer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeer.Location = New System.Drawing.Point(122, 360)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(105, 43)
        Me.btnLeer.TabIndex = 12
        Me.btnLeer.Text = "Leer"
        Me.btnLeer.UseVisualStyleBackColor = True
        '
        'btnInicializar
        '
        Me.btnInicializar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnInicializar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInicializar.Location = New System.Drawing.Point(11, 360)
        Me.btnInicializar.Name = "btnInicializar"
        Me.btnInicializar.Size = New System.Drawing.Size(105, 43)
        Me.btnInicializar.TabIndex = 11
        Me.btnInicializar.Text = "Inicializar"
        Me.btnInicializar.UseVisualStyleBackColor = True
        '
        'txtComNumero
        '
        Me.txtComNumero.Location = New System.Drawing.Point(315, 111)
        Me.txtComNumero.Name = "txtComNumero"
        Me.txtComNumero.Size = New System.Drawing.Size(55, 22)
        Me.txtComNumero.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(240, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Numero"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbComVelocidad
        '
        Me.cbComVelocidad.FormattingEnabled = True
        Me.cbComVelocidad.Location = New System.Drawing.Point(315, 175)
        Me.cbComVelocidad.Name = "cbComVelocidad"
        Me.cbComVelocidad.Size = New System.Drawing.Size(117, 24)
        Me.cbComVelocidad.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(240, 178)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Velocidad"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(13, 52)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(214, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripLabel1.Text = "Seleccione un equipo"
        '
        'cbComPuerto
        '
        Me.cbComPuerto.FormattingEnabled = True
        Me.cbComPuerto.Location = New System.Drawing.Point(315, 141)
        Me.cbComPuerto.Name = "cbComPuerto"
        Me.cbComPuerto.Size = New System.Drawing.Size(117, 24)
        Me.cbComPuerto.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Puerto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRelojSeleccionado
        '
        Me.lblRelojSeleccionado.BackColor = System.Drawing.Color.LightYellow
        Me.lblRelojSeleccionado.Location = New System.Drawing.Point(240, 83)
        Me.lblRelojSeleccionado.Name = "lblRelojSeleccionado"
        Me.lblRelojSeleccionado.Size = New System.Drawing.Size(357, 17)
        Me.lblRelojSeleccionado.TabIndex = 3
        Me.lblRelojSeleccionado.Text = "Equipo seleccionado::"
        Me.lblRelojSeleccionado.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(15, 19)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(257, 21)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "COMUNICACION DEL SISTEMA"
        '
        'panelRelojes
        '
        Me.panelRelojes.AutoScroll = True
        Me.panelRelojes.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.panelRelojes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelRelojes.ForeColor = System.Drawing.Color.DarkRed
        Me.panelRelojes.Location = New System.Drawing.Point(13, 74)
        Me.panelRelojes.Name = "panelRelojes"
        Me.panelRelojes.Size = New System.Drawing.Size(213, 203)
        Me.panelRelojes.TabIndex = 0
        '
        'panelCFG
        '
        Me.panelCFG.BackColor = System.Drawing.SystemColors.Control
        Me.panelCFG.Controls.Add(Me.GroupBox1)
        Me.panelCFG.Controls.Add(Me.btnGrabarCFGSistema)
        Me.panelCFG.Controls.Add(Me.grupoEmpresa)
        Me.panelCFG.Controls.Add(Me.grupoBD)
        Me.panelCFG.Controls.Add(Me.lblConfiguracionSistema)
        Me.panelCFG.ForeColor = System.Drawing.Color.DarkRed
        Me.panelCFG.Location = New System.Drawing.Point(252, 183)
        Me.panelCFG.Name = "panelCFG"
        Me.panelCFG.Size = New System.Drawing.Size(928, 470)
        Me.panelCFG.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelX2)
        Me.GroupBox1.Controls.Add(Me.txtReintentos)
        Me.GroupBox1.Controls.Add(Me.LabelX3)
        Me.GroupBox1.Controls.Add(Me.txtTimeOut)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox1.Location = New System.Drawing.Point(17, 327)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(840, 74)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametros de comunicacion"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(226, 37)
        Me.LabelX2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(65, 17)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "Reintentos"
        '
        'txtReintentos
        '
        '
        '
        '
        Me.txtReintentos.Border.Class = "TextBoxBorder"
        Me.txtReintentos.Location = New System.Drawing.Point(299, 33)
        Me.txtReintentos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReintentos.Name = "txtReintentos"
        Me.txtReintentos.Size = New System.Drawing.Size(62, 22)
        Me.txtReintentos.TabIndex = 5
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(31, 37)
        Me.LabelX3.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(52, 17)
        Me.LabelX3.TabIndex = 2
        Me.LabelX3.Text = "TimeOut"
        '
        'txtTimeOut
        '
        '
        '
        '
        Me.txtTimeOut.Border.Class = "TextBoxBorder"
        Me.txtTimeOut.Location = New System.Drawing.Point(98, 31)
        Me.txtTimeOut.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(67, 22)
        Me.txtTimeOut.TabIndex = 3
        '
        'btnGrabarCFGSistema
        '
        Me.btnGrabarCFGSistema.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnGrabarCFGSistema.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGrabarCFGSistema.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrabarCFGSistema.ForeColor = System.Drawing.Color.DarkRed
        Me.btnGrabarCFGSistema.Location = New System.Drawing.Point(676, 422)
        Me.btnGrabarCFGSistema.Name = "btnGrabarCFGSistema"
        Me.btnGrabarCFGSistema.Size = New System.Drawing.Size(160, 35)
        Me.btnGrabarCFGSistema.TabIndex = 19
        Me.btnGrabarCFGSistema.Text = "Grabar"
        Me.btnGrabarCFGSistema.UseVisualStyleBackColor = True
        '
        'grupoEmpresa
        '
        Me.grupoEmpresa.Controls.Add(Me.LabelX6)
        Me.grupoEmpresa.Controls.Add(Me.txtCUIT)
        Me.grupoEmpresa.Controls.Add(Me.lblNombreEmpresa)
        Me.grupoEmpresa.Controls.Add(Me.txtEmpresa)
        Me.grupoEmpresa.ForeColor = System.Drawing.Color.DarkRed
        Me.grupoEmpresa.Location = New System.Drawing.Point(15, 56)
        Me.grupoEmpresa.Margin = New System.Windows.Forms.Padding(4)
        Me.grupoEmpresa.Name = "grupoEmpresa"
        Me.grupoEmpresa.Padding = New System.Windows.Forms.Padding(4)
        Me.grupoEmpresa.Size = New System.Drawing.Size(840, 74)
        Me.grupoEmpresa.TabIndex = 13
        Me.grupoEmpresa.TabStop = False
        Me.grupoEmpresa.Text = "Datos de la Empresa"
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(587, 18)
        Me.LabelX6.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(175, 17)
        Me.LabelX6.TabIndex = 4
        Me.LabelX6.Text = "CUIT (identificacion tributaria)"
        '
        'txtCUIT
        '
        '
        '
        '
        Me.txtCUIT.Border.Class = "TextBoxBorder"
        Me.txtCUIT.Location = New System.Drawing.Point(587, 37)
        Me.txtCUIT.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCUIT.Name = "txtCUIT"
        Me.txtCUIT.Size = New System.Drawing.Size(204, 22)
        Me.txtCUIT.TabIndex = 5
        '
        'lblNombreEmpresa
        '
        Me.lblNombreEmpresa.AutoSize = True
        Me.lblNombreEmpresa.Location = New System.Drawing.Point(12, 21)
        Me.lblNombreEmpresa.Margin = New System.Windows.Forms.Padding(4)
        Me.lblNombreEmpresa.Name = "lblNombreEmpresa"
        Me.lblNombreEmpresa.Size = New System.Drawing.Size(86, 17)
        Me.lblNombreEmpresa.TabIndex = 2
        Me.lblNombreEmpresa.Text = "Denominacion"
        '
        'txtEmpresa
        '
        '
        '
        '
        Me.txtEmpresa.Border.Class = "TextBoxBorder"
        Me.txtEmpresa.Location = New System.Drawing.Point(9, 39)
        Me.txtEmpresa.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.Size = New System.Drawing.Size(535, 22)
        Me.txtEmpresa.TabIndex = 3
        '
        'grupoBD
        '
        Me.grupoBD.Controls.Add(Me.btnActualizarBD)
        Me.grupoBD.Controls.Add(Me.btnConectarBD)
        Me.grupoBD.Controls.Add(Me.btnRepararBD)
        Me.grupoBD.Controls.Add(Me.btnBuscarBD)
        Me.grupoBD.Controls.Add(Me.rbPG)
        Me.grupoBD.Controls.Add(Me.txtServidorBD)
        Me.grupoBD.Controls.Add(Me.txtClaveBD)
        Me.grupoBD.Controls.Add(Me.lblClaveBD)
        Me.grupoBD.Controls.Add(Me.txtBD)
        Me.grupoBD.Controls.Add(Me.rbMSSQL)
        Me.grupoBD.Controls.Add(Me.lblUsuarioBD)
        Me.grupoBD.Controls.Add(Me.rbAccess)
        Me.grupoBD.Controls.Add(Me.txtUsuarioBD)
        Me.grupoBD.Controls.Add(Me.chkMantenerBD)
        Me.grupoBD.Controls.Add(Me.lblServerBD)
        Me.grupoBD.Controls.Add(Me.lblBD)
        Me.grupoBD.ForeColor = System.Drawing.Color.DarkRed
        Me.grupoBD.Location = New System.Drawing.Point(15, 142)
        Me.grupoBD.Margin = New System.Windows.Forms.Padding(4)
        Me.grupoBD.Name = "grupoBD"
        Me.grupoBD.Padding = New System.Windows.Forms.Padding(4)
        Me.grupoBD.Size = New System.Drawing.Size(840, 169)
        Me.grupoBD.TabIndex = 12
        Me.grupoBD.TabStop = False
        Me.grupoBD.Text = "Base de datos del sistema"
        '
        'btnActualizarBD
        '
        Me.btnActualizarBD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnActualizarBD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActualizarBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizarBD.ForeColor = System.Drawing.Color.DarkRed
        Me.btnActualizarBD.Location = New System.Drawing.Point(661, 112)
        Me.btnActualizarBD.Name = "btnActualizarBD"
        Me.btnActualizarBD.Size = New System.Drawing.Size(160, 38)
        Me.btnActualizarBD.TabIndex = 18
        Me.btnActualizarBD.Text = "Actualizar"
        Me.btnActualizarBD.UseVisualStyleBackColor = True
        '
        'btnConectarBD
        '
        Me.btnConectarBD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnConectarBD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConectarBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConectarBD.ForeColor = System.Drawing.Color.DarkRed
        Me.btnConectarBD.Location = New System.Drawing.Point(661, 68)
        Me.btnConectarBD.Name = "btnConectarBD"
        Me.btnConectarBD.Size = New System.Drawing.Size(160, 38)
        Me.btnConectarBD.TabIndex = 17
        Me.btnConectarBD.Text = "Conectar"
        Me.btnConectarBD.UseVisualStyleBackColor = True
        '
        'btnRepararBD
        '
        Me.btnRepararBD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnRepararBD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRepararBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRepararBD.ForeColor = System.Drawing.Color.DarkRed
        Me.btnRepararBD.Location = New System.Drawing.Point(661, 25)
        Me.btnRepararBD.Name = "btnRepararBD"
        Me.btnRepararBD.Size = New System.Drawing.Size(160, 38)
        Me.btnRepararBD.TabIndex = 16
        Me.btnRepararBD.Text = "Compactar"
        Me.btnRepararBD.UseVisualStyleBackColor = True
        '
        'btnBuscarBD
        '
        Me.btnBuscarBD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBuscarBD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarBD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBuscarBD.Location = New System.Drawing.Point(592, 45)
        Me.btnBuscarBD.Name = "btnBuscarBD"
        Me.btnBuscarBD.Size = New System.Drawing.Size(40, 28)
        Me.btnBuscarBD.TabIndex = 15
        Me.btnBuscarBD.Text = "..."
        Me.btnBuscarBD.UseVisualStyleBackColor = True
        '
        'rbPG
        '
        Me.rbPG.AutoSize = True
        Me.rbPG.Location = New System.Drawing.Point(501, 20)
        Me.rbPG.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPG.Name = "rbPG"
        Me.rbPG.Size = New System.Drawing.Size(106, 21)
        Me.rbPG.TabIndex = 42
        Me.rbPG.Text = "PostgreSQL"
        Me.rbPG.UseVisualStyleBackColor = True
        Me.rbPG.Visible = False
        '
        'txtServidorBD
        '
        '
        '
        '
        Me.txtServidorBD.Border.Class = "TextBoxBorder"
        Me.txtServidorBD.Location = New System.Drawing.Point(12, 49)
        Me.txtServidorBD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtServidorBD.Name = "txtServidorBD"
        Me.txtServidorBD.Size = New System.Drawing.Size(584, 22)
        Me.txtServidorBD.TabIndex = 35
        '
        'txtClaveBD
        '
        '
        '
        '
        Me.txtClaveBD.Border.Class = "TextBoxBorder"
        Me.txtClaveBD.Location = New System.Drawing.Point(497, 87)
        Me.txtClaveBD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClaveBD.Name = "txtClaveBD"
        Me.txtClaveBD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtClaveBD.Size = New System.Drawing.Size(127, 22)
        Me.txtClaveBD.TabIndex = 39
        Me.txtClaveBD.Visible = False
        '
        'lblClaveBD
        '
        Me.lblClaveBD.AutoSize = True
        Me.lblClaveBD.Location = New System.Drawing.Point(451, 94)
        Me.lblClaveBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblClaveBD.Name = "lblClaveBD"
        Me.lblClaveBD.Size = New System.Drawing.Size(36, 17)
        Me.lblClaveBD.TabIndex = 38
        Me.lblClaveBD.Text = "Clave"
        Me.lblClaveBD.Visible = False
        '
        'txtBD
        '
        '
        '
        '
        Me.txtBD.Border.Class = "TextBoxBorder"
        Me.txtBD.Location = New System.Drawing.Point(100, 87)
        Me.txtBD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBD.Name = "txtBD"
        Me.txtBD.Size = New System.Drawing.Size(135, 22)
        Me.txtBD.TabIndex = 40
        Me.txtBD.Visible = False
        '
        'rbMSSQL
        '
        Me.rbMSSQL.AutoSize = True
        Me.rbMSSQL.Location = New System.Drawing.Point(351, 20)
        Me.rbMSSQL.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMSSQL.Name = "rbMSSQL"
        Me.rbMSSQL.Size = New System.Drawing.Size(128, 21)
        Me.rbMSSQL.TabIndex = 22
        Me.rbMSSQL.Text = "MS-SQL Server"
        Me.rbMSSQL.UseVisualStyleBackColor = True
        Me.rbMSSQL.Visible = False
        '
        'lblUsuarioBD
        '
        Me.lblUsuarioBD.AutoSize = True
        Me.lblUsuarioBD.Location = New System.Drawing.Point(252, 92)
        Me.lblUsuarioBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUsuarioBD.Name = "lblUsuarioBD"
        Me.lblUsuarioBD.Size = New System.Drawing.Size(47, 17)
        Me.lblUsuarioBD.TabIndex = 36
        Me.lblUsuarioBD.Text = "Usuario"
        Me.lblUsuarioBD.Visible = False
        '
        'rbAccess
        '
        Me.rbAccess.AutoSize = True
        Me.rbAccess.Location = New System.Drawing.Point(255, 20)
        Me.rbAccess.Margin = New System.Windows.Forms.Padding(4)
        Me.rbAccess.Name = "rbAccess"
        Me.rbAccess.Size = New System.Drawing.Size(74, 21)
        Me.rbAccess.TabIndex = 21
        Me.rbAccess.Text = "Access"
        Me.rbAccess.UseVisualStyleBackColor = True
        Me.rbAccess.Visible = False
        '
        'txtUsuarioBD
        '
        '
        '
        '
        Me.txtUsuarioBD.Border.Class = "TextBoxBorder"
        Me.txtUsuarioBD.Location = New System.Drawing.Point(309, 86)
        Me.txtUsuarioBD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUsuarioBD.Name = "txtUsuarioBD"
        Me.txtUsuarioBD.Size = New System.Drawing.Size(127, 22)
        Me.txtUsuarioBD.TabIndex = 37
        Me.txtUsuarioBD.Visible = False
        '
        'chkMantenerBD
        '
        Me.chkMantenerBD.Location = New System.Drawing.Point(13, 83)
        Me.chkMantenerBD.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMantenerBD.Name = "chkMantenerBD"
        Me.chkMantenerBD.Size = New System.Drawing.Size(404, 28)
        Me.chkMantenerBD.TabIndex = 19
        Me.chkMantenerBD.Text = "Mantenimiento de la base de datos al iniciar (solo Access)"
        Me.chkMantenerBD.TextColor = System.Drawing.Color.DarkRed
        '
        'lblServerBD
        '
        Me.lblServerBD.AutoSize = True
        Me.lblServerBD.Location = New System.Drawing.Point(13, 31)
        Me.lblServerBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblServerBD.Name = "lblServerBD"
        Me.lblServerBD.Size = New System.Drawing.Size(154, 17)
        Me.lblServerBD.TabIndex = 9
        Me.lblServerBD.Text = "Servidor de base de datos"
        '
        'lblBD
        '
        Me.lblBD.AutoSize = True
        Me.lblBD.Location = New System.Drawing.Point(15, 94)
        Me.lblBD.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBD.Name = "lblBD"
        Me.lblBD.Size = New System.Drawing.Size(70, 17)
        Me.lblBD.TabIndex = 35
        Me.lblBD.Text = "Base Datos"
        Me.lblBD.Visible = False
        '
        'lblConfiguracionSistema
        '
        Me.lblConfiguracionSistema.AutoSize = True
        Me.lblConfiguracionSistema.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfiguracionSistema.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblConfiguracionSistema.Location = New System.Drawing.Point(23, 23)
        Me.lblConfiguracionSistema.Name = "lblConfiguracionSistema"
        Me.lblConfiguracionSistema.Size = New System.Drawing.Size(353, 21)
        Me.lblConfiguracionSistema.TabIndex = 1
        Me.lblConfiguracionSistema.Text = "CONFIGURACION GENERAL DEL SISTEMA"
        '
        'panelPie
        '
        Me.panelPie.BackColor = System.Drawing.SystemColors.Control
        Me.panelPie.Controls.Add(Me.lblBDActual)
        Me.panelPie.Controls.Add(Me.lblUsuario)
        Me.panelPie.Location = New System.Drawing.Point(252, 659)
        Me.panelPie.Name = "panelPie"
        Me.panelPie.Size = New System.Drawing.Size(928, 30)
        Me.panelPie.TabIndex = 7
        '
        'lblBDActual
        '
        Me.lblBDActual.AutoSize = True
        Me.lblBDActual.ForeColor = System.Drawing.Color.DarkRed
        Me.lblBDActual.Location = New System.Drawing.Point(350, 9)
        Me.lblBDActual.Name = "lblBDActual"
        Me.lblBDActual.Size = New System.Drawing.Size(99, 17)
        Me.lblBDActual.TabIndex = 1
        Me.lblBDActual.Text = "Base de datos"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.ForeColor = System.Drawing.Color.DarkRed
        Me.lblUsuario.Location = New System.Drawing.Point(30, 9)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(57, 17)
        Me.lblUsuario.TabIndex = 0
        Me.lblUsuario.Text = "Usuario"
        '
        'puertoSerie
        '
        Me.puertoSerie.BaudRate = 115200
        '
        'timerTimeOut
        '
        Me.timerTimeOut.Interval = 10
        '
        'timerFechaHora
        '
        Me.timerFechaHora.Enabled = True
        Me.timerFechaHora.Interval = 20000
        '
        'FormPrincipal
        '
        Me.AcceptButton = Me.btnLogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(1188, 694)
        Me.Controls.Add(Me.panelPie)
        Me.Controls.Add(Me.ebMenu)
        Me.Controls.Add(Me.panelImagenAplicacion)
        Me.Controls.Add(Me.panelLogin)
        Me.Controls.Add(Me.panelComunicacion)
        Me.Controls.Add(Me.panelCFG)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rugby XXI"
        CType(Me.ebMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLogin.ResumeLayout(False)
        Me.panelLogin.PerformLayout()
        Me.panelComunicacion.ResumeLayout(False)
        Me.panelComunicacion.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dtpComFecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelCFG.ResumeLayout(False)
        Me.panelCFG.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grupoEmpresa.ResumeLayout(False)
        Me.grupoEmpresa.PerformLayout()
        Me.grupoBD.ResumeLayout(False)
        Me.grupoBD.PerformLayout()
        Me.panelPie.ResumeLayout(False)
        Me.panelPie.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
