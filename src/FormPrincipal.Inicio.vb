Imports System.IO

Partial Public Class FormPrincipal

#Region "INICIO"
    ''' <summary>
    ''' The order of these three calls matters: pInicializarAplicacion runs before fConectarBD,
    ''' which builds the connection string from oSistemaCFG, and pLeerCFG runs last because it is
    ''' given oCNX. If the connection fails, fConectarBD shows a message and returns False, but the
    ''' load goes on and the login panel still appears.
    ''' </summary>
    Private Sub FormPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pInicializarAplicacion()
        fConectarBD()
        pLeerCFG(oCNX)

        ' Hasta que un usuario ingresa solo se ven el encabezado y el panel de ingreso.
        ebMenu.Visible = False
        panelCFG.Visible = False
        panelComunicacion.Visible = False
        panelPie.Visible = False
        panelLogin.Visible = True

        ' These two entries are what cbModelo offers; rbReloj_CheckedChanged later sets
        ' cbModelo.Text through fTextoModelo for the chosen device.
        cbModelo.Items.AddRange(New Object() {msgCOM, msgUSB})
        cbComVelocidad.Items.AddRange(New Object() {"9600", "115200"})
        ' Port names are read once, at load. A port that appears later is not listed until the
        ' form loads again, although rbReloj_CheckedChanged can still put a stored Serie into the
        ' box's text.
        cbComPuerto.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        ' This is only the starting value; timerFechaHora_Tick keeps moving it to the current
        ' time.
        dtpComFecha.Value = Now
    End Sub

    ''' <summary>
    ''' Arma la cadena de conexion de oCNX segun oSistemaCFG.tipoBD y la abre. El resultado se
    ''' muestra en lblBDActual, y una falla en un mensaje.
    ''' </summary>
    Private Function fConectarBD() As Boolean
        ' The connection is closed first because an OleDbConnection does not accept a new
        ' ConnectionString while it is open. Closing one that is already closed does nothing.
        Try
            oCNX.Close()
            ' Any tipoBD other than bdSQL or bdPG falls to Case Else and is treated as an Access
            ' file at DirBaseDatos. For example, a value read from the configuration that matches
            ' neither constant connects with the Jet provider.
            Select Case oSistemaCFG.tipoBD
                Case bdSQL
                    oCNX.ConnectionString = "Provider=SQLOLEDB;Data Source=" & oSistemaCFG.servidorBD & ";Initial Catalog=" & oSistemaCFG.nombreBD & ";User ID=" & oSistemaCFG.usuarioBD & ";Password=" & oSistemaCFG.claveBD
                    lblBDActual.Text = bdSQL & ": " & oSistemaCFG.nombreBD & " en " & oSistemaCFG.servidorBD
                Case bdPG
                    ' For PostgreSQL, nombreBD goes into Location, while for SQL Server it goes
                    ' into Initial Catalog.
                    oCNX.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & oSistemaCFG.servidorBD & ";Location=" & oSistemaCFG.nombreBD & ";User ID=" & oSistemaCFG.usuarioBD & ";Password=" & oSistemaCFG.claveBD
                    lblBDActual.Text = bdPG & ": " & oSistemaCFG.nombreBD & " en " & oSistemaCFG.servidorBD
                Case Else
                    oCNX.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirBaseDatos
                    lblBDActual.Text = bdACC & ": " & oSistemaCFG.DirBaseDatos
            End Select
            ' The label was set before Open, so on failure the Catch must overwrite it; True is
            ' returned only after Open succeeds.
            oCNX.Open()
            Return True
        Catch ex As Exception
            lblBDActual.Text = "Sin conexion a la base de datos"
            MessageBox.Show("No se pudo conectar a la base de datos. Error: " & ex.Message, "Conexion a la base de datos", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' fBuscarDatosUsuario is called with 0 and the typed login, and the result is judged only by
    ''' oUsr.id: -2, any other negative value (unknown user), or a found user whose clave is then
    ''' checked.
    ''' </summary>
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Dim oUsr As cUsuario = fBuscarDatosUsuario(oCNX, 0, txtUsuario.Text)

        If oUsr.id = -2 Then
            ' Sin usuarios cargados se ingresa con todos los permisos, para dar de alta el primero.
            For Each oCampo As Reflection.FieldInfo In GetType(cUsuario).GetFields()
                ' GetFields returns public fields only, so a permission kept in a property or a
                ' private field is not touched. "0" is the value that every permission check in
                ' this form compares against to grant access.
                If oCampo.Name.StartsWith("permiso", StringComparison.OrdinalIgnoreCase) Then oCampo.SetValue(oUsr, "0")
            Next
            ' No record was found, so the login is taken from the typed text.
            oUsr.Login = txtUsuario.Text
        ElseIf oUsr.id < 0 Then
            MessageBox.Show("El usuario " & txtUsuario.Text & " no existe.", "Ingreso al sistema", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf Not (oUsr.Clave = GenerarHashMD5(txtClave.Text) Or (oUsr.Clave = "" And txtClave.Text = "")) Then
            MessageBox.Show("La clave es incorrecta.", "Ingreso al sistema", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Selecting the whole password lets the user type over it directly.
            txtClave.SelectAll()
            Exit Sub
        End If

        ' oUsuarioLogueado is shared state that the permission checks in this form and in the
        ' forms opened from the menu read. It is set here, before the menu becomes visible, so no
        ' menu button can run without it.
        oUsuarioLogueado = oUsr
        lblUsuario.Text = "Usuario: " & oUsr.Login & " (" & oUsr.Apellido & ", " & oUsr.Nombre & ")"
        ' The typed password is cleared so it does not stay in the hidden login panel.
        txtClave.Text = ""
        panelLogin.Visible = False
        ebgRondas.Visible = True
        ebMenu.Visible = True
        panelPie.Visible = True
    End Sub
#End Region

#Region "MENU"
    ''' <summary>
    ''' Shows at most one of the two panels, compared by reference. For example,
    ''' pMostrarPanel(panelCFG) shows panelCFG and hides panelComunicacion, and passing any other
    ''' panel hides both.
    ''' </summary>
    Private Sub pMostrarPanel(ByVal oPanel As Panel)
        panelCFG.Visible = (oPanel Is panelCFG)
        panelComunicacion.Visible = (oPanel Is panelComunicacion)
    End Sub

    ''' <summary>
    ''' Show is non-modal, so several of these forms can stay open beside the main form; Select
    ''' gives the shown form the focus.
    ''' </summary>
    Private Sub pAbrir(ByVal oForm As Form)
        oForm.Show()
        oForm.Select()
    End Sub

    Private Sub btnParametros_Click(sender As Object, e As EventArgs) Handles btnParametros.Click
        ' The setting fields are refilled from oSistemaCFG each time, so edits left unsaved on an
        ' earlier visit are discarded. A permission value other than "0" only shows the message.
        If oUsuarioLogueado.PermisoCFG = "0" Then
            pMostrarCFG()
            pMostrarPanel(panelCFG)
        Else
            MessageBox.Show("No tiene permiso para modificar los parametros del sistema.", "Parametros", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnUsuarios_Click(sender As Object, e As EventArgs) Handles btnUsuarios.Click
        ' No permission check is made here; the opened forms apply their own, as FormRecorridos
        ' and FormTouchs do with permisoRecorridos and PermisoTouchs.
        pAbrir(formUsuarios)
    End Sub

    Private Sub btnAuditoria_Click(sender As Object, e As EventArgs) Handles btnAuditoria.Click
        pAbrir(FormAuditoria)
    End Sub

    Private Sub btnRelojes_Click(sender As Object, e As EventArgs) Handles btnRelojes.Click
        pAbrir(frmRegistradores)
    End Sub

    Private Sub btnSerenos_Click(sender As Object, e As EventArgs) Handles btnSerenos.Click
        pAbrir(FormSerenos)
    End Sub

    Private Sub btnRondas_Click(sender As Object, e As EventArgs) Handles btnRondas.Click
        pAbrir(FormRondas)
    End Sub

    Private Sub btnTouch_Click(sender As Object, e As EventArgs) Handles btnTouch.Click
        pAbrir(FormTouchs)
    End Sub

    Private Sub btnRecorridos_Click(sender As Object, e As EventArgs) Handles btnRecorridos.Click
        pAbrir(FormRecorridos)
    End Sub

    Private Sub btnFichadas_Click(sender As Object, e As EventArgs) Handles btnFichadas.Click
        pAbrir(FormFichadas)
    End Sub

    Private Sub btnComunicacion_Click(sender As Object, e As EventArgs) Handles btnComunicacion.Click
        ' The timeout box shows the stored value every time the panel opens.
        txtComTimeOut.Text = oSistemaCFG.TimeOut
        ' Each device operation is enabled only when its own permission is "0", so a user can, for
        ' example, read but not erase.
        btnLeer.Enabled = (oUsuarioLogueado.PermisoLeer = "0")
        btnBorrar.Enabled = (oUsuarioLogueado.PermisoBorrar = "0")
        btnFechaHora.Enabled = (oUsuarioLogueado.PermisoFechaHora = "0")
        ' The device list is rebuilt on each visit, so no radio button starts checked, while
        ' oRegistrador and the device fields keep whatever was chosen last.
        pCargarRelojesComunicacion()
        pMostrarPanel(panelComunicacion)
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
#End Region

#Region "COMUNICACION_PANEL"
    ''' <summary>
    ''' Una entrada por equipo de la tabla relojes; al elegirla se carga en oRegistrador y se
    ''' muestra en el panel de comunicacion.
    ''' </summary>
    Public Sub pCargarRelojesComunicacion()
        ' The panel is emptied before the query runs, so a failed query leaves it empty. Each
        ' radio button keeps idreloj in Tag, which rbReloj_CheckedChanged passes to
        ' fBuscarRegistrador. Because they share one container, only one of them can be checked at
        ' a time.
        Dim oCmd As New OleDb.OleDbCommand("select idreloj, descripcion from relojes order by descripcion", oCNX)
        panelRelojes.Controls.Clear()
        Try
            ' Only a Closed connection is opened; any other state is used as it is.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            Dim oDr As OleDb.OleDbDataReader = oCmd.ExecuteReader
            While oDr.Read
                Dim rbReloj As New RadioButton With {.Text = oDr("descripcion"), .Tag = oDr("idreloj"), .AutoSize = True}
                AddHandler rbReloj.CheckedChanged, AddressOf rbReloj_CheckedChanged
                panelRelojes.Controls.Add(rbReloj)
            End While
            oDr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". CMD: " & oCmd.CommandText, "Rutina pCargarRelojesComunicacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub rbReloj_CheckedChanged(sender As Object, e As EventArgs)
        ' CheckedChanged fires both for the button being cleared and for the one being checked, so
        ' only the newly checked button loads its device. sender is used late-bound.
        If Not sender.Checked Then Exit Sub
        oRegistrador = fBuscarRegistrador(sender.Tag, oCNX)
        lblRelojSeleccionado.Text = "Equipo seleccionado: " & oRegistrador.Descripcion
        cbComPuerto.Text = oRegistrador.Serie
        cbComVelocidad.Text = oRegistrador.Velocidad
        txtComNumero.Text = oRegistrador.Numero
        ' Val turns the stored model text into a number: "2" gives 2, and text that does not start
        ' with digits gives 0.
        cbModelo.Text = fTextoModelo(Val(oRegistrador.modelo))
        txtComArchivo.Text = oRegistrador.Archivo
    End Sub

    Private Sub timerFechaHora_Tick(sender As Object, e As EventArgs) Handles timerFechaHora.Tick
        ' Each tick moves the picker to the current time, so it follows the clock while the timer
        ' runs.
        dtpComFecha.Value = Now
    End Sub

    ''' <summary>
    ''' Cuenta hacia atras sysTimeOut y pasa a Rpta_serie lo recibido por el puerto, que Mono no
    ''' avisa con DataReceived.
    ''' </summary>
    Private Sub timerTimeOut_Tick(sender As Object, e As EventArgs) Handles timerTimeOut.Tick
        ' Timer intervals are in milliseconds, so with an Interval of 100 a sysTimeOut of 3000
        ' reaches 0 after 30 ticks.
        sysTimeOut -= timerTimeOut.Interval
        If puertoSerie.IsOpen AndAlso puertoSerie.BytesToRead > 0 Then
            ' Received text is only ever appended to Rpta_serie here; nothing in this handler
            ' clears it between replies.
            Rpta_serie &= puertoSerie.ReadExisting()
        End If
    End Sub
#End Region

#Region "PARAMETROS"
    Private Sub pMostrarCFG()
        txtEmpresa.Text = oSistemaCFG.Empresa
        txtCUIT.Text = oSistemaCFG.CUIT
        txtTimeOut.Text = oSistemaCFG.TimeOut
        txtReintentos.Text = oSistemaCFG.Reintentos
        ' txtServidorBD holds the Access file path for bdACC and the server name otherwise;
        ' pTomarBD reads it back by the same rule.
        txtServidorBD.Text = If(oSistemaCFG.tipoBD = bdACC, oSistemaCFG.DirBaseDatos, oSistemaCFG.servidorBD)
        txtBD.Text = oSistemaCFG.nombreBD
        txtUsuarioBD.Text = oSistemaCFG.usuarioBD
        txtClaveBD.Text = oSistemaCFG.claveBD
        chkMantenerBD.Checked = oSistemaCFG.CompactarBase
        ' Exactly one radio button is checked when tipoBD is one of the three constants. With any
        ' other value none is checked, and pTomarBD would then store bdACC.
        rbAccess.Checked = (oSistemaCFG.tipoBD = bdACC)
        rbMSSQL.Checked = (oSistemaCFG.tipoBD = bdSQL)
        rbPG.Checked = (oSistemaCFG.tipoBD = bdPG)
    End Sub

    ''' <summary>Pasa a oSistemaCFG los datos de la base de datos que muestra el panel.</summary>
    Private Sub pTomarBD()
        ' PostgreSQL takes priority over SQL Server, and when neither radio button is checked the
        ' type becomes bdACC.
        oSistemaCFG.tipoBD = If(rbPG.Checked, bdPG, If(rbMSSQL.Checked, bdSQL, bdACC))
        ' Only the field that matches the chosen type is overwritten, so the Access path and the
        ' server name both survive a switch between types.
        If oSistemaCFG.tipoBD = bdACC Then
            oSistemaCFG.DirBaseDatos = txtServidorBD.Text
        Else
            oSistemaCFG.servidorBD = txtServidorBD.Text
        End If
        oSistemaCFG.nombreBD = txtBD.Text
        oSistemaCFG.usuarioBD = txtUsuarioBD.Text
        oSistemaCFG.claveBD = txtClaveBD.Text
        ' This changes oSistemaCFG in memory only; info.cfg is written only by
        ' btnGrabarCFGSistema_Click.
        oSistemaCFG.CompactarBase = chkMantenerBD.Checked
    End Sub

    Private Sub btnGrabarCFGSistema_Click(sender As Object, e As EventArgs) Handles btnGrabarCFGSistema.Click
        Dim oAud As New cAuditoria
        Dim oCmd As New OleDb.OleDbCommand
        Try
            ' Both conversions run before anything is changed, so a non-numeric timeout or retry
            ' count goes to the Catch and leaves oSistemaCFG untouched. CInt rounds decimal text,
            ' so "12.6" gives 13.
            Dim iTimeOut As Integer = CInt(txtTimeOut.Text)
            Dim iReintentos As Integer = CInt(txtReintentos.Text)
            ' The before image is taken before any field of oSistemaCFG is overwritten.
            oAud.Antes = "Empresa: " & oSistemaCFG.Empresa & "; CUIT: " & oSistemaCFG.CUIT & "; TimeOut: " & oSistemaCFG.TimeOut & "; Reintentos: " & oSistemaCFG.Reintentos & "; BD: " & oSistemaCFG.tipoBD
            oSistemaCFG.Empresa = Trim(txtEmpresa.Text)
            oSistemaCFG.CUIT = Trim(txtCUIT.Text)
            oSistemaCFG.TimeOut = iTimeOut
            oSistemaCFG.Reintentos = iReintentos
            ' pTomarBD stores the panel's database settings, but no new connection is opened here;
            ' btnConectarBD_Click does that.
            pTomarBD()

            oCmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            ' There is no where clause, so every row of cfg receives these values.
            oCmd.CommandText = "update cfg set empresaNombre = ?, empresaCUIT = ?, timeout = ?, reintentos = ?"
            ' OleDb binds "?" by position, so these four calls must follow the order of the marks
            ' in the update.
            oCmd.Parameters.AddWithValue("@empresa", oSistemaCFG.Empresa)
            oCmd.Parameters.AddWithValue("@cuit", oSistemaCFG.CUIT)
            oCmd.Parameters.AddWithValue("@timeout", oSistemaCFG.TimeOut)
            oCmd.Parameters.AddWithValue("@reintentos", oSistemaCFG.Reintentos)
            ' If the update fails, info.cfg is not written and no audit is recorded, but
            ' oSistemaCFG already holds the new values in memory.
            oCmd.ExecuteNonQuery()

            ' Mismas claves que lee pInicializarAplicacion.
            Dim swInfo As New StreamWriter(My.Application.Info.DirectoryPath & "\info.cfg")
            ' The database settings go only to info.cfg, while company, CUIT, timeout and retries
            ' go to the cfg table.
            swInfo.WriteLine("tipoBD=" & oSistemaCFG.tipoBD)
            swInfo.WriteLine("BaseDatos=" & oSistemaCFG.DirBaseDatos)
            swInfo.WriteLine("ServidorBD=" & oSistemaCFG.servidorBD)
            swInfo.WriteLine("usuarioBD=" & oSistemaCFG.usuarioBD)
            swInfo.WriteLine("claveBD=" & oSistemaCFG.claveBD)
            swInfo.WriteLine("nombreBD=" & oSistemaCFG.nombreBD)
            ' CompactarBase is stored as S or N.
            swInfo.WriteLine("MantenimientoBD=" & If(oSistemaCFG.CompactarBase, "S", "N"))
            swInfo.Close()

            ' The audit record is written only after both the table update and the file write have
            ' succeeded.
            oAud.Usuario = oUsuarioLogueado.id
            oAud.Fecha = Now
            oAud.Funcion = "Parametros"
            oAud.Operacion = msgEDIT
            oAud.Despues = "Empresa: " & oSistemaCFG.Empresa & "; CUIT: " & oSistemaCFG.CUIT & "; TimeOut: " & oSistemaCFG.TimeOut & "; Reintentos: " & oSistemaCFG.Reintentos & "; BD: " & oSistemaCFG.tipoBD
            fGrabarAuditoria(oAud, oCNX, "Parametros")
        Catch ex As Exception
            MessageBox.Show("No se pudieron grabar los parametros. Error: " & ex.Message, "Parametros", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnConectarBD_Click(sender As Object, e As EventArgs) Handles btnConectarBD.Click
        ' The panel's settings are taken into oSistemaCFG and tried at once without being saved;
        ' they reach info.cfg only through Grabar.
        pTomarBD()
        fConectarBD()
    End Sub

    Private Sub btnActualizarBD_Click(sender As Object, e As EventArgs) Handles btnActualizarBD.Click
        ' This works on whatever connection oCNX holds at the moment, so after changing the
        ' settings, connect first.
        fControlBD(oCNX)
    End Sub
#End Region

End Class
