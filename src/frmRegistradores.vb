' Maintains the "relojes" table of time-clock devices through a list view and an edit panel. The
' current device lives in the shared oRegistrador object, and all reads and writes go through the
' shared oCNX connection. Selecting a row reloads oRegistrador from the database and copies it
' into the controls. New or Edit sets oRegistrador.Operacion and unlocks the panel, and Save
' validates the controls, copies them back, inserts or updates, writes an audit row and reloads
' the list. Every control change sets oRegistrador.Cambio, which decides whether a save is
' audited, and buttons are switched by calling pInhabilitarControles before pHabilitarControles or
' pHabilitarControlesEdicion.
Imports System.Data.OleDb
Public Class frmRegistradores
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        pNuevoRegistrador()
    End Sub

    ''' <summary>
    ''' Fills the fixed choices, loads all devices ordered by description, and loads the focused row
    ''' or the first one. With no rows the fields are cleared instead, since pMostrarRegistrador
    ''' would otherwise show whatever oRegistrador already holds.
    ''' </summary>
    Private Sub frmRegistradores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        ' A minimum height of 0 leaves the height free and only keeps the search box at least 132
        ' pixels wide.
        txtDato.TextBox.MinimumSize = New Size(132, 0)
        cbBuscarPor.Items.Clear()
        cbBuscarPor.Items.Add("Numero")
        cbBuscarPor.Items.Add("Descripcion")
        cbVelocidad.Items.Clear()
        cbVelocidad.Items.Add("9600")
        cbVelocidad.Items.Add("115200")
        cbModelo.Items.Clear()
        cbModelo.Items.Add("Rugby COM")
        cbModelo.Items.Add("Rugby USB")
        cbSerie.Items.Clear()
        ' Offers port names COM1 through COM60; pGrabarRegistrador stores the chosen text as
        ' oRegistrador.Serie.
        For I = 1 To 60
            cbSerie.Items.Add("COM" & I)
        Next
        pCargarListaRegistradores("select * from relojes order by descripcion", lvRegistradores)
        pSeleccionarRegistrador(True)
        If lvRegistradores.Items.Count > 0 Then
            pMostrarRegistrador()
        Else
            pLimpiarControles()
        End If
        ' Disabling everything first and then enabling by permission leaves users whose
        ' PermisoEquipos is not 0 with a read-only view.
        pInhabilitarControles()
        pHabilitarControles()
    End Sub


    Private Sub TextBoxX5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        oRegistrador.Cambio = True
    End Sub

    Private Sub ExpandablePanel1_MarkupLinkClick(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.MarkupLinkClickEventArgs)

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub panelPersonas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reloads the list with the current search filter, ordered by the clicked column: 0 by
    ''' idreloj, 1 by descripcion and 2 by numero. Column 4 reloads with the filter but no ordering,
    ''' and any other column is ignored.
    ''' </summary>
    Private Sub lvRegistradores_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvRegistradores.ColumnClick
        Dim PSQL As String
        If e.Column = 0 Or e.Column = 1 Or e.Column = 2 Or e.Column = 4 Then
            PSQL = "select * from relojes "
            If cbBuscarPor.Text = "Numero" Then
                ' Val reads the leading number of the text and Str adds a leading space for
                ' non-negative values. So "12ab" becomes " 12" and empty text becomes " 0", which
                ' keeps the clause numeric.
                PSQL = PSQL & " where numero = " & Str(Val(txtDato.Text))
            ElseIf cbBuscarPor.Text = "Descripcion" Then
                ' Doubling each single quote keeps the typed text inside the SQL literal. The % on
                ' both sides matches the text anywhere in the description, so "ent" matches
                ' "Puente".
                PSQL = PSQL & " where descripcion like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            End If
            If e.Column = 0 Then
                PSQL = PSQL & " order by idreloj"
            ElseIf e.Column = 1 Then
                PSQL = PSQL & " order by descripcion"
            ElseIf e.Column = 2 Then
                PSQL = PSQL & " order by numero"
            End If
            pCargarListaRegistradores(PSQL, lvRegistradores)
        End If
    End Sub

    Private Sub lvRegistradores_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvRegistradores.MouseDoubleClick
        pEditarRegistrador()
    End Sub

    ''' <summary>
    ''' A new selection locks the panel and the save commands again and overwrites the fields from
    ''' the database, so unsaved edits are dropped.
    ''' </summary>
    Private Sub lvRegistradores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvRegistradores.SelectedIndexChanged
        pSeleccionarRegistrador(True)
        pMostrarRegistrador()
        pInhabilitarControles()
        pHabilitarControles()
    End Sub
    ''' <summary>
    ''' Makes oRegistrador the row to work on and refreshes it from the database with
    ''' fBuscarRegistrador. With bItmFocused True it takes the focused row, falling back to row 0
    ''' when nothing has focus. With False it looks for the row whose first column equals
    ''' oRegistrador.IDRegistrador and selects it, which lets a save find the same device again
    ''' after the list is reloaded. An empty list leaves oRegistrador untouched.
    ''' </summary>
    Private Sub pSeleccionarRegistrador(ByVal bItmFocused As Boolean)
        Dim intItem As Integer
        Dim I As Integer
        If lvRegistradores.Items.Count > 0 Then
            If bItmFocused Then
                Try
                    ' FocusedItem is Nothing when no row has focus, and reading Index then raises
                    ' the NullReferenceException caught below.
                    intItem = lvRegistradores.FocusedItem.Index
                Catch ex As System.NullReferenceException

                    intItem = 0
                End Try
            Else
                ' Every row is scanned, so if several match, the last one wins. With no match,
                ' intItem keeps its default of 0 and the first row is loaded.
                For I = 0 To lvRegistradores.Items.Count - 1
                    If lvRegistradores.Items(I).Text = oRegistrador.IDRegistrador Then
                        intItem = lvRegistradores.Items(I).Index
                        lvRegistradores.Items(I).Selected = True
                    End If
                Next
            End If
            oRegistrador.IDRegistrador = lvRegistradores.Items(intItem).Text
            oRegistrador = fBuscarRegistrador(oRegistrador.IDRegistrador, oCNX)
        End If
    End Sub
    ''' <summary>
    ''' Copies oRegistrador into the edit controls. Assignments that change a control's value fire
    ''' its change handler and set oRegistrador.Cambio; pEditarRegistrador resets the flag after
    ''' this call for that reason.
    ''' </summary>
    Private Sub pMostrarRegistrador()
        txtID.Text = oRegistrador.IDRegistrador
        txtDescripcion.Text = oRegistrador.Descripcion
        txtNumero.Text = oRegistrador.Numero
        cbSerie.Text = oRegistrador.Serie
        cbVelocidad.Text = oRegistrador.Velocidad
        ' fTextoModelo turns the stored model value into the text shown in cbModelo;
        ' pGrabarRegistrador turns it back with fTipoModelo.
        cbModelo.Text = fTextoModelo(oRegistrador.modelo)
        txtArchivo.Text = oRegistrador.Archivo

    End Sub

    ''' <summary>
    ''' With no search field chosen in cbBuscarPor, no where clause is added and every device is
    ''' listed, in whatever order the database returns.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim PSQL As String
        PSQL = "select * from relojes"
        If cbBuscarPor.Text = "Numero" Then
            PSQL = PSQL & " where numero = " & Str(Val(txtDato.Text))
        ElseIf cbBuscarPor.Text = "Descripcion" Then
            PSQL = PSQL & " where descripcion like '%" & Replace(txtDato.Text, "'", "''") & "%'"
        End If
        pCargarListaRegistradores(PSQL, lvRegistradores)
    End Sub
    ''' <summary>
    ''' Prepares the panel for a new device with a default model, port and speed. Operacion becomes
    ''' Inserta so the save inserts, and so that later typing in the description renames the output
    ''' file. The description is cleared before Inserta is set, so, unless an earlier insert is
    ''' still pending, that assignment does not rewrite txtArchivo. Cambio is reset last because the
    ''' assignments above fire the change handlers.
    ''' </summary>
    Private Sub pNuevoRegistrador()
        txtID.Text = ""
        txtDescripcion.Text = ""
        txtNumero.Text = ""
        cbModelo.Text = "Rugby USB"
        cbSerie.Text = "COM5"
        cbVelocidad.Text = "115200"
        oRegistrador.Operacion = Operacion.Inserta
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        ' Set after pHabilitarControlesEdicion, so this default file name replaces the
        ' time-stamped one that method writes when FormatoSalida is "S".
        txtArchivo.Text = My.Application.Info.DirectoryPath & "\regis.cro"
        oRegistrador.Cambio = False
    End Sub
    ''' <summary>
    ''' Carga el registrador seleccionado en los controles de ABM para editarlo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub pEditarRegistrador()
        ' Only refreshes the controls from oRegistrador; the row itself was loaded by
        ' pSeleccionarRegistrador when the selection changed.
        pMostrarRegistrador()
        oRegistrador.Operacion = Operacion.Modifica
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        ' Reset after pMostrarRegistrador so its change events do not count as user edits.
        oRegistrador.Cambio = False
    End Sub
    ''' <summary>
    ''' Unlocks the data panel and the save and cancel commands only when PermisoEquipos is 0;
    ''' otherwise the panel stays locked after pInhabilitarControles. When FormatoSalida is "S", the
    ''' output file name is generated from the current time and the box is locked;
    ''' pHabilitarControles unlocks it again.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.PermisoEquipos = 0 Then
            panelDatos.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
            tsmCancelar.Enabled = True
            tsmGrabar.Enabled = True
            cmGrabar.Enabled = True
            cmCancelar.Enabled = True
            If oComunicacionCFG.FormatoSalida = "S" Then
                ' yyyyMMdd gives eight date digits, and hh in hhmmss is the 12-hour hour, so a
                ' time of 15:04:09 becomes 030409.
                txtArchivo.Text = "\AR_2011_" & Format(Now(), "yyyyMMdd") & "_" & Format(Now(), "hhmmss") & ".txt"
                txtArchivo.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Re-enables the list commands for users whose PermisoEquipos is 0 and returns focus to the
    ''' list. It leaves the save and cancel commands alone, so when called after
    ''' pInhabilitarControles it ends edit mode.
    ''' </summary>
    Private Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoEquipos = 0 Then
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            tsmNuevo.Enabled = True
            tsmBorrar.Enabled = True
            tsmEditar.Enabled = True
            cmBorrar.Enabled = True
            cmNuevo.Enabled = True
            cmEditar.Enabled = True
            cmFechaHora.Enabled = True

            tsmAdministradores.Enabled = True
            tsmFechaHora.Enabled = True

            btnFechaHora.Enabled = True
            btnConexion.Enabled = True
            tsmConexion.Enabled = True

        End If
        ' Always unlocked here, undoing the lock that pHabilitarControlesEdicion sets for the "S"
        ' output format.
        txtArchivo.Enabled = True
        Me.lvRegistradores.Select()


    End Sub

    ''' <summary>
    ''' Locks the data panel and every command, including txtID, which nothing in this form unlocks
    ''' again.
    ''' </summary>
    Private Sub pInhabilitarControles()
        txtID.Enabled = False
        panelDatos.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        tsmCancelar.Enabled = False
        tsmGrabar.Enabled = False

        tsmNuevo.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False
        cmBorrar.Enabled = False
        cmNuevo.Enabled = False
        cmGrabar.Enabled = False
        cmCancelar.Enabled = False
        cmEditar.Enabled = False
        cmFechaHora.Enabled = False

        tsmAdministradores.Enabled = False
        tsmFechaHora.Enabled = False

        btnFechaHora.Enabled = False
        btnConexion.Enabled = False
        tsmConexion.Enabled = False

    End Sub

    ''' <summary>
    ''' Saves the edit panel. The "before" audit text is taken from oRegistrador before any check,
    ''' so it holds the values as loaded. Validation stops at the first failing field and leaves the
    ''' panel in edit mode. After a successful insert or update, the audit row is written if
    ''' anything changed, and the list is reloaded with the saved device selected again.
    ''' </summary>
    Private Sub pGrabarRegistrador()
        Dim iRes As Integer
        Dim oBitacora As New cAuditoria
        Dim OleDbCommand1 As New OleDbCommand
        oBitacora.Usuario = oUsuarioLogueado.id
        oBitacora.Fecha = Now()
        oBitacora.Funcion = "Equipos"
        oBitacora.Antes = "Des: " & oRegistrador.Descripcion & ", Num: " & oRegistrador.Numero & ", mod: " & fTextoModelo(oRegistrador.modelo) & ", Arch: " & oRegistrador.Archivo & ", COM: " & oRegistrador.Serie & ", Vel: " & oRegistrador.Velocidad

        ' Sin_Operacion is the state left by cancel and by a finished save; only pNuevoRegistrador
        ' and pEditarRegistrador set Inserta or Modifica.
        If oRegistrador.Operacion = Operacion.Sin_Operacion Then
            MessageBox.Show("Debe editar al registrador antes de grabar")
            Exit Sub
        End If
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No puede dejar en blanco la descripcion.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Select()
            Exit Sub
        End If
        ' The 30-character limit counts leading and trailing spaces, even though the description
        ' is stored trimmed.
        If txtDescripcion.Text.Length > 30 Then
            MessageBox.Show("El campo descripcion acepta hasta 30 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Select()
            txtDescripcion.SelectAll()
            Exit Sub
        End If
        If txtNumero.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el numero de reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNumero.Select()
            Exit Sub
        End If
        ' The number is trimmed before counting, so " 123 " is accepted while "1234" is refused;
        ' the characters themselves are not checked here.
        If Trim(txtNumero.Text).Length > 3 Then
            MessageBox.Show("El campo numer admite hasta 3 cifras. Reingrese", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNumero.Select()
            txtNumero.SelectAll()
            Exit Sub
        End If

        ' "Elija" is the placeholder that pLimpiarControles puts in cbSerie, so it counts as no
        ' port chosen.
        If cbSerie.Text = "Elija" Or cbSerie.Text = "" Then
            MessageBox.Show("Debe elegir el puerto serie del reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbSerie.Select()
            Exit Sub
        End If
        If cbVelocidad.Text = "Elija" Or cbVelocidad.Text = "" Then
            MessageBox.Show("Debe elegir la velocidad serie del  reloj.", "Edicion de registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbVelocidad.Select()
            Exit Sub
        End If

        Dim SNVapo As String
        SNVapo = Trim(oRegistrador.Numero)
        ' From here on, oRegistrador holds the new values even if the database call below fails.
        oRegistrador.Descripcion = Trim(txtDescripcion.Text)
        oRegistrador.Numero = Trim(txtNumero.Text)
        oRegistrador.modelo = fTipoModelo(Me.cbModelo.Text)
        oRegistrador.Serie = Me.cbSerie.Text
        oRegistrador.Velocidad = Trim(cbVelocidad.Text)
        oRegistrador.Archivo = txtArchivo.Text
        oBitacora.Despues = "Des: " & oRegistrador.Descripcion & ", Num: " & oRegistrador.Numero & ", mod: " & fTextoModelo(oRegistrador.modelo) & ", Arch: " & oRegistrador.Archivo & ", COM: " & oRegistrador.Serie & ", Vel: " & oRegistrador.Velocidad
        ' An insert has no previous state, so the "before" text is cleared.
        If oRegistrador.Operacion = Operacion.Inserta Then
            oBitacora.Operacion = "Alta"
            oBitacora.Antes = ""
            iRes = fAltaRegistrador(oCNX, oRegistrador)
            ' fAltaRegistrador returns the new ID when greater than 0. It returns eDES for a
            ' duplicate description and eDESCONOCIDO for any other failure. The eDESCONOCIDO case
            ' does not exit, so the list is still reloaded.
            If iRes > 0 Then
                ' The new ID is stored so that pSeleccionarRegistrador(False) can find the row
                ' after the reload below.
                oRegistrador.IDRegistrador = iRes
                MessageBox.Show("Se ha realizado el alta del registrador correctamente.", "Alta exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
                pMostrarRegistrador()
            ElseIf iRes = eDES Then
                MessageBox.Show("No se puede realizar el alta por que la descripcion ya existe", "Descripcion duplicada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtDescripcion.Select()
                txtDescripcion.SelectAll()
                Exit Sub
            ElseIf iRes = eDESCONOCIDO Then
                MessageBox.Show("Error desconocidio")
            End If
        Else
            oBitacora.Operacion = "Edicion"
            iRes = fModificarRegistrador(oCNX, oRegistrador)
            ' fModificarRegistrador returns 0 on success and eDES when the description already
            ' belongs to another device.
            If iRes = 0 Then
                MessageBox.Show("Se han actualizado los datos del registrador", "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf iRes = eDES Then
                MessageBox.Show("No se pueden actualizar los datos por que la descripcion ya existe", "Descripcion duplicada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtDescripcion.Select()
                txtDescripcion.SelectAll()
                Exit Sub
            End If
        End If

        ' Reopens the shared connection if it is closed, so the audit write can use it; any error
        ' while opening is ignored.
        Try
            OleDbCommand1.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        Catch ex As Exception

        End Try
        ' The audit row is written only when some control changed since the edit began and the
        ' database call returned no negative code. An update that changed nothing leaves no audit
        ' entry.
        If oRegistrador.Cambio And iRes >= 0 Then
            fGrabarAuditoria(oBitacora, oCNX, "pGrabarRegistrador")

        End If
        ' Ends the edit, so another save is refused until New or Edit is used again.
        oRegistrador.Operacion = Operacion.Sin_Operacion
        pCargarListaRegistradores("select * from relojes order by descripcion", lvRegistradores)
        ' False makes it search for the saved ID rather than take the focused row, since the
        ' reload may have moved the device.
        pSeleccionarRegistrador(False)
        pMostrarRegistrador()
        pInhabilitarControles()
        pHabilitarControles()

    End Sub

    Private Sub cmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNuevo.Click
        pNuevoRegistrador()
    End Sub


    Private Sub cmEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditar.Click
        pEditarRegistrador()
    End Sub


    Private Sub tsmEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditar.Click
        pEditarRegistrador()
    End Sub


    ''' <summary>
    ''' When more than one row is checked, the checked rows are what pBorrarRegistrador deletes.
    ''' </summary>
    Private Sub cmTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmTodos.Click
        Dim I As Integer
        For I = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(I).Checked = True
        Next
    End Sub

    Private Sub cmNinguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNinguno.Click
        Dim I As Integer
        For I = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(I).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Leaves the edited values in the controls; they are replaced the next time a row is selected
    ''' or Edit is used.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pInhabilitarControles()
        oRegistrador.Operacion = Operacion.Sin_Operacion
        pHabilitarControles()
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        Dim I As Integer
        For I = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(I).Checked = True
        Next
    End Sub

    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.Click
        Dim I As Integer
        For I = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(I).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Called after the delete so FormPrincipal reloads from the changed table.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrarRegistrador()
        FormPrincipal.pCargarRelojesComunicacion()
    End Sub

    ''' <summary>
    ''' Deletes devices together with their "fichadas" rows and writes one "Baja" audit row per
    ''' device. With more than one row checked, it deletes every checked row. Otherwise it deletes
    ''' the device loaded in oRegistrador, which is the last selected row, whether or not it is
    ''' checked.
    ''' </summary>
    Private Sub pBorrarRegistrador()
        Dim OleDbCommand1 As New OleDbCommand
        Dim I As Integer
        Dim bRegistrador As Boolean
        Dim iBorrados As Integer
        Dim oBitacora As New cAuditoria
        oBitacora.Usuario = oUsuarioLogueado.id
        oBitacora.Fecha = Now()
        oBitacora.Funcion = "Equipos"
        oBitacora.Operacion = "Baja"
        If MessageBox.Show("Se borra el o los relojes seleccionados y todas las fichadas descargadas de estos equipos. Se recomienda hacer un backup de fichadas previamente. Desea continuar?", "Borrado de Equipos", _
         MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The connection is opened before any delete; if opening fails with an OleDbException,
        ' nothing is deleted.
        Try
            OleDbCommand1.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        Catch ex As OleDbException
            MessageBox.Show("Error en la rutina de borrado de registrador. Detalle: " & ex.Message)
            Exit Sub
        End Try
        ' This branch asks two confirmations: the general warning above and this one.
        If lvRegistradores.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de un  Equipo seleccionado. Realmente desdea eliminarlos a todos?", "Baja de registrador", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            I = 0
            iBorrados = 0
            bRegistrador = False
            Do While bRegistrador = False
                If lvRegistradores.Items(I).Checked Then
                    ' The first column holds the ID and the second the description, as filled by
                    ' pCargarListaRegistradores.
                    oRegistrador.IDRegistrador = lvRegistradores.Items(I).Text
                    oRegistrador.Descripcion = lvRegistradores.Items(I).SubItems(1).Text
                    Try
                        OleDbCommand1.CommandText = "delete from relojes where idReloj = " & oRegistrador.IDRegistrador
                        OleDbCommand1.ExecuteNonQuery()
                        iBorrados = iBorrados + 1

                        ' The "fichadas" of the same ID are deleted only if the "relojes" delete
                        ' raised no error.
                        OleDbCommand1.CommandText = "delete from fichadas where idReloj = " & oRegistrador.IDRegistrador
                        OleDbCommand1.ExecuteNonQuery()
                        ' The row leaves the list view right away, so the loop index stays in step
                        ' with the remaining rows.
                        lvRegistradores.Items(I).Remove()

                        oBitacora.Antes = "Id: " & oRegistrador.IDRegistrador & "; Des: " & oRegistrador.Descripcion
                        ' oBitacora.Despues is not set in this method. Single quotes are doubled
                        ' only in the "before" text, and the date goes in as the text of
                        ' oBitacora.Fecha.
                        OleDbCommand1.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                        "values ('" & oBitacora.Fecha & "', " & oBitacora.Usuario & ",'" & oBitacora.Funcion & "','" & Replace(oBitacora.Antes, "'", "''") & "','" & _
                        oBitacora.Despues & "','" & oBitacora.Operacion & "')"
                        OleDbCommand1.ExecuteNonQuery()
                    Catch ex As OleDbException
                        MessageBox.Show("Error en la rutina de borrado de registrador. Detalle: " & ex.Message)
                        ' A row still listed was not deleted, so the loop moves past it.
                        If I < lvRegistradores.Items.Count AndAlso lvRegistradores.Items(I).Text = oRegistrador.IDRegistrador Then I = I + 1
                    End Try
                Else
                    I = I + 1
                End If

                If I > lvRegistradores.Items.Count - 1 Then bRegistrador = True
            Loop

        Else
            ' Runs for zero or one checked rows and targets oRegistrador, the device shown in the
            ' panel.
            If MessageBox.Show("Realmente desea borrar el equipo?" & oRegistrador.Descripcion & ".", "Baja de equipo", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then

                Try
                    OleDbCommand1.CommandText = "delete from relojes where idreloj = " & oRegistrador.IDRegistrador
                    OleDbCommand1.ExecuteNonQuery()
                    iBorrados = iBorrados + 1

                    OleDbCommand1.CommandText = "delete from fichadas where idReloj = " & oRegistrador.IDRegistrador
                    OleDbCommand1.ExecuteNonQuery()

                    oBitacora.Antes = "Id: " & oRegistrador.IDRegistrador & "; Des: " & oRegistrador.Descripcion
                    OleDbCommand1.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                    "values ('" & oBitacora.Fecha & "', " & oBitacora.Usuario & ",'" & oBitacora.Funcion & "','" & Replace(oBitacora.Antes, "'", "''") & "','" & _
                    oBitacora.Despues & "','" & oBitacora.Operacion & "')"
                    OleDbCommand1.ExecuteNonQuery()
                Catch ex As OleDbException
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
        ' iBorrados counts "relojes" deletes that raised no error, so a device whose later
        ' statements failed is still counted. Afterwards the list is reloaded and the focused or
        ' first row is loaded, or the fields are cleared when none remain.
        If iBorrados > 0 Then
            If iBorrados > 1 Then
                MessageBox.Show("Se han eliminado " & iBorrados & " registradores.", "Baja de registrador", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente el equipo", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            pCargarListaRegistradores("select * from relojes order by descripcion", lvRegistradores)
            pSeleccionarRegistrador(True)
            If lvRegistradores.Items.Count > 0 Then
                pMostrarRegistrador()
            Else
                pLimpiarControles()
            End If

        End If
        pInhabilitarControles()
        pHabilitarControles()

    End Sub

    ''' <summary>
    ''' Leaves cbModelo and txtArchivo as they were; cbSerie gets the "Elija" placeholder, which
    ''' pGrabarRegistrador treats as no port.
    ''' </summary>
    Private Sub pLimpiarControles()
        txtID.Text = ""
        txtDescripcion.Text = ""
        txtNumero.Text = ""
        cbSerie.Text = "Elija"
        cbVelocidad.Text = ""
    End Sub

    Private Sub btnSalir_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        pNuevoRegistrador()
    End Sub

    ''' <summary>
    ''' Panel1 stays locked until both the save and the refresh of FormPrincipal finish.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Panel1.Enabled = False
        pGrabarRegistrador()
        FormPrincipal.pCargarRelojesComunicacion()
        Panel1.Enabled = True
    End Sub

    Private Sub btnCancelar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pCancelarRegistradores()
    End Sub

    Private Sub btnSalir_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBorrar.Click
        pBorrarRegistrador()
    End Sub

    Private Sub tsmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGrabar.Click
        pGrabarRegistrador()
    End Sub

    Private Sub tsmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelar.Click
        pCancelarRegistradores()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ToolStrip3_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip3.ItemClicked

    End Sub


    Private Sub cmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBorrar.Click
        pBorrarRegistrador()
    End Sub

    Private Sub cmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmGrabar.Click
        pGrabarRegistrador()
    End Sub

    Private Sub cmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCancelar.Click
        pInhabilitarControles()
        pHabilitarControles()
        oRegistrador.Operacion = Operacion.Sin_Operacion
    End Sub

    Private Sub SalirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Operacion is reset so that pGrabarRegistrador refuses to save until New or Edit is used
    ''' again.
    ''' </summary>
    Private Sub pCancelarRegistradores()
        pInhabilitarControles()
        pHabilitarControles()
        oRegistrador.Operacion = Operacion.Sin_Operacion


    End Sub

    ''' <summary>
    ''' Only while inserting does the output file follow the description: typing "Entrada" gives the
    ''' application folder followed by \Entrada.cro. Edits to an existing device keep its file name.
    ''' </summary>
    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        oRegistrador.Cambio = True
        If oRegistrador.Operacion = Operacion.Inserta Then

            txtArchivo.Text = My.Application.Info.DirectoryPath & "\" & txtDescripcion.Text & ".cro"
        End If

    End Sub

    Private Sub txtNumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero.TextChanged
        oRegistrador.Cambio = True
    End Sub

    Private Sub txtTCP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        oRegistrador.Cambio = True
    End Sub

    Private Sub cbSerie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSerie.SelectedIndexChanged
        oRegistrador.Cambio = True
    End Sub

    Private Sub cbVelocidad_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVelocidad.SelectedIndexChanged
        oRegistrador.Cambio = True
    End Sub

    Private Sub txtClave_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        oRegistrador.Cambio = True
    End Sub

    Private Sub txtArchivo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        oRegistrador.Cambio = True
    End Sub

    Private Sub chkActivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        oRegistrador.Cambio = True
    End Sub

    Private Sub btnConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConexion.Click
        pProbarConexion()
    End Sub
    ''' <summary>
    ''' Reads the device number, port and speed from the controls; a non-numeric number falls back
    ''' to 1. Errors go to errHandler, where code 13, the VB type-mismatch error, gets a
    ''' configuration message and any other code shows its number and description. Resume Next then
    ''' continues with the statement after the failing one, so the method still reaches Salir and
    ''' restores the cursor.
    ''' </summary>
    Public Sub pProbarConexion()
        Dim lNumero As Integer
        Dim iNumPuerto As Integer
        Dim iVelocidad As Integer

        Cursor.Current = Cursors.WaitCursor
        On Error GoTo errHandler
        If Not IsNumeric(txtNumero.Text) Then
            lNumero = 1
        Else
            lNumero = txtNumero.Text
        End If
        iNumPuerto = fNumeroPuerto(cbSerie.Text)
        ' Implicit conversion from the combo text: "115200" converts, while empty or non-numeric
        ' text raises error 13.
        iVelocidad = cbVelocidad.Text

        MessageBox.Show("Herramienta en construccion.", "Funcion no desarrollada", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        GoTo Salir
errHandler:
        If Err.Number = 13 Then
            MsgBox("hay algun error de configuracion o el registrador no responde. Verifique y vuelvaa intentar.")
        Else
            MsgBox(Err.Number & " " & Err.Description)
        End If

        Resume Next
Salir:

        Cursor.Current = Cursors.Default
        Me.lvRegistradores.Select()
        Panel1.Enabled = True
    End Sub

    Private Sub btnFechaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaHora.Click
        Panel1.Enabled = False
        pActualizarFechaHora(lvRegistradores)
        Panel1.Enabled = True
    End Sub

    Private Sub cmFechaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmFechaHora.Click

    End Sub

    Private Sub tsmConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmConexion.Click
        pProbarConexion()
    End Sub

    Private Sub tsmFechaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFechaHora.Click

    End Sub

    Private Sub cmProbarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmProbarConexion.Click
        pProbarConexion()

    End Sub
    Public Sub pActualizarFechaHora(ByVal lvRegistradores As Object)
        MessageBox.Show("Herramienta en construccion.", "Funcion no disponible.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)


    End Sub

    Private Sub btnGrabar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnSalir_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same filter as btnBuscar_Click, ordered by idreloj; the two handlers below differ
    ''' only in the order column.
    ''' </summary>
    Private Sub lblLstID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLstID.Click
        Dim PSQL As String
        PSQL = "select * from relojes "
        If cbBuscarPor.Text = "Numero" Then
            PSQL = PSQL & " where numero = " & Str(Val(txtDato.Text))
        ElseIf cbBuscarPor.Text = "Descripcion" Then
            PSQL = PSQL & " where descripcion like '%" & Replace(txtDato.Text, "'", "''") & "%'"
        End If
        PSQL = PSQL & " order by idreloj"
        pCargarListaRegistradores(PSQL, lvRegistradores)
    End Sub

    Private Sub lblLstDescripcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLstDescripcion.Click
        Dim PSQL As String
        PSQL = "select * from relojes "
        If cbBuscarPor.Text = "Numero" Then
            PSQL = PSQL & " where numero = " & Str(Val(txtDato.Text))
        ElseIf cbBuscarPor.Text = "Descripcion" Then
            PSQL = PSQL & " where descripcion like '%" & Replace(txtDato.Text, "'", "''") & "%'"
        End If
        PSQL = PSQL & " order by descripcion"
        pCargarListaRegistradores(PSQL, lvRegistradores)
    End Sub

    Private Sub lblLstNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLstNumero.Click
        Dim PSQL As String
        PSQL = "select * from relojes "
        If cbBuscarPor.Text = "Numero" Then
            PSQL = PSQL & " where numero = " & Str(Val(txtDato.Text))
        ElseIf cbBuscarPor.Text = "Descripcion" Then
            PSQL = PSQL & " where descripcion like '%" & Replace(txtDato.Text, "'", "''") & "%'"
        End If
        PSQL = PSQL & " order by numero"
        pCargarListaRegistradores(PSQL, lvRegistradores)
    End Sub

    ''' <summary>
    ''' Shows a hand cursor over the header labels, whose clicks reorder the list.
    ''' </summary>
    Private Sub lblLstID_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLstID.MouseMove
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub lblLstDescripcion_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLstDescripcion.MouseMove
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub lblLstNumero_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLstNumero.MouseMove
        Cursor.Current = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Each editable control's change handler sets Cambio like this one; pGrabarRegistrador writes
    ''' an audit row only when it is True.
    ''' </summary>
    Private Sub cbModelo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbModelo.SelectedIndexChanged
        oRegistrador.Cambio = True
    End Sub
End Class
