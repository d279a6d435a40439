Imports DevComponents.DotNetBar
Imports System.Data.OleDb


''' <summary>
''' Windows form for listing, searching, creating, editing and deleting rows of the usuarios table.
''' The user being shown or edited is held in oUsuario, which selection, display, save and delete
''' all read and overwrite. Its operacion field (tVIEW, tNEW, tEDIT) decides whether a save inserts
''' or updates. Its cambio and cambioClave flags, set by the edit handlers, decide whether a save
''' writes an audit row and whether the password is rehashed.
''' </summary>
Public Class formUsuarios

    ''' <summary>
    ''' Runs on opening: fills the search-mode combo, loads the list sorted by surname then first
    ''' name, loads and shows the focused row (or the first row), and leaves the form in browse
    ''' mode.
    ''' </summary>
    Private Sub formUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sCriterioBusqueda As String

        sCriterioBusqueda = "select * from usuarios order by apellido, nombre"
        ebgRondas.Visible = True
        txtDato.TextBox.MinimumSize = New Size(132, 0)
        cbBuscarPor.Items.Clear()
        ' These three captions are compared literally by btnBuscar_Click, lvUsuarios_ColumnClick
        ' and the lblLst handlers, so renaming one here turns off that search mode everywhere.
        cbBuscarPor.Items.Add("Usuario")
        cbBuscarPor.Items.Add("Apellido")
        cbBuscarPor.Items.Add("Nombre")

        'Cargo la lista para el arranque de los controles
        pCargarListaUsuarios(sCriterioBusqueda, lvUsuarios)

        ' True means take the focused row; if FocusedItem is Nothing, pSeleccionarUsuario falls
        ' back to row 0 and loads it into oUsuario before pMostrarUsuario fills the fields.
        pSeleccionarUsuario(True)
        pMostrarUsuario()

        ' Order matters: everything is disabled first, then pHabilitarControles re-enables only
        ' the browse actions the logged-in user may use, so a user without permission ends with
        ' all of them off.
        pInhabilitarControles()
        pHabilitarControles()

    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        pNuevoUsuario()
    End Sub

    ''' <summary>
    ''' Puts the form in insert mode: the fields are emptied and oUsuario is flagged tNEW, so
    ''' pGrabarUsuario calls fAltaUsuario instead of fEditarUsuario.
    ''' </summary>
    Private Sub pNuevoUsuario()
        pLimpiarControles()
        ' These resets come after pLimpiarControles because emptying txtClave can raise its
        ' TextChanged handler, which sets cambioClave; clearing the flag here means the new user
        ' is saved with an empty Clave unless a password is then typed.
        oUsuario.Clave = ""
        oUsuario.cambioClave = False
        oUsuario.operacion = tNEW
        ' Disable all, then enable only the edit panels and save/cancel, so new, delete and edit
        ' stay off while the insert is pending.
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        txtApellido.Select()
    End Sub

    ''' <summary>
    ''' Baseline state used before every mode change: turns off the id box, both edit panels and
    ''' every save, cancel, new, delete and edit entry in the buttons, menu and context menu;
    ''' callers then re-enable a subset.
    ''' </summary>
    Private Sub pInhabilitarControles()
        'Controles de datos
        txtId.Enabled = False

        'Paneles y grupos de controles
        panelDatos.Enabled = False
        panelPermisos.Enabled = False

        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False

        'Menues
        tsmNuevo.Enabled = False
        tsmBaja.Enabled = False
        tsmGrabar.Enabled = False
        tsmEditar.Enabled = False

        'Contextmenu
        cmBaja.Enabled = False
        cmNuevo.Enabled = False
        cmEditar.Enabled = False


    End Sub

    ''' <summary>
    ''' Re-enables the browse-mode actions (new, delete, edit) only when the logged-in user's
    ''' PermisoUsuarios is 0, which in this form's encoding is a granted permission, since a checked
    ''' box is saved as 0.
    ''' </summary>
    Private Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoUsuarios = 0 Then
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True

            'Menues
            tsmNuevo.Enabled = True
            tsmBaja.Enabled = True
            tsmEditar.Enabled = True

            'Contextmenu
            cmBaja.Enabled = True
            cmNuevo.Enabled = True
            cmEditar.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Edit-mode counterpart, under the same PermisoUsuarios = 0 rule: enables the data and
    ''' permission panels plus save and cancel. It disables nothing, so callers run
    ''' pInhabilitarControles first.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.PermisoUsuarios = 0 Then

            'Paneles y grupos de controles
            panelDatos.Enabled = True
            panelPermisos.Enabled = True

            btnGrabar.Enabled = True
            btnCancelar.Enabled = True

            tsmGrabar.Enabled = True

        End If
    End Sub


    ''' <summary>
    ''' Clears only the id, the names, the login, the password and two permission boxes;
    ''' pLimpiarControles is the full reset that also clears every other permission box.
    ''' </summary>
    Private Sub pInicializarControles()

        txtId.Text = ""
        txtApellido.Text = ""
        txtNombre.Text = ""
        txtLogin.Text = ""
        txtClave.Text = ""
        chkBorrar.Checked = False
        chkCFG.Checked = False

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs)
        pInhabilitarControles()
        oUsuario.operacion = tVIEW
    End Sub

    ''' <summary>
    ''' Rebuilds the query from the current search box and reloads the list ordered by the clicked
    ''' column: 0 id, 1 surname, 2 first name, 3 login; any other column adds no order clause. With
    ''' no search text, clicking column 1 gives select * from usuarios order by usuario_apellido.
    ''' </summary>
    Private Sub lvUsuarios_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvUsuarios.ColumnClick
        Dim sCriterio As String

        sCriterio = "select * from usuarios "

        ' The filter is added only when both a mode and a value are present; otherwise the whole
        ' table is listed.
        If Not (cbBuscarPor.Text = "" Or txtDato.Text = "") Then

            If cbBuscarPor.Text = "Apellido" Then
                ' Apostrophes in the typed value are doubled so the text stays inside the SQL
                ' literal, e.g. ab'c becomes ab''c; the % wildcards on both sides turn it into a
                ' contains match.
                sCriterio = sCriterio & " where usuario_apellido like  '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                sCriterio = sCriterio & " where usuario_nombre like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Usuario" Then
                sCriterio = sCriterio & " where usuario_login like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            End If
        End If

        If e.Column = 0 Then
            sCriterio = sCriterio & "order by usuario_id"
        ElseIf e.Column = 1 Then
            sCriterio = sCriterio & "order by usuario_apellido"
        ElseIf e.Column = 2 Then
            sCriterio = sCriterio & "order by usuario_nombre"
        ElseIf e.Column = 3 Then
            sCriterio = sCriterio & "order by usuario_login"
        End If

        pCargarListaUsuarios(sCriterio, lvUsuarios)

    End Sub

    Private Sub lvUsuarios_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvUsuarios.ItemChecked
    End Sub

    ''' <summary>
    ''' Raised for every select and every deselect, so moving the selection from one row to another
    ''' fires it twice. Each time it drops back to view mode, reloads the focused row from the
    ''' database and redisplays it, discarding any unsaved edit.
    ''' </summary>
    Private Sub lvUsuarios_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lvUsuarios.ItemSelectionChanged
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarUsuario(True)
        pMostrarUsuario()
        ' Set after pSeleccionarUsuario, which assigns a freshly loaded record to oUsuario, so
        ' that view mode is the state left on the loaded user.
        oUsuario.operacion = tVIEW
    End Sub
    Private Sub lvUsuarios_MouseClick(sender As Object, e As MouseEventArgs) Handles lvUsuarios.MouseClick
    End Sub
    ''' <summary>
    ''' Double-click goes straight to edit mode for the row already loaded by the selection handler.
    ''' </summary>
    Private Sub lvUsuarios_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvUsuarios.MouseDoubleClick
        pMostrarUsuario()
        pEditarUsuario()
    End Sub

    ''' <summary>
    ''' Chooses a list row and assigns that user's full record, from fBuscarDatosUsuario, to
    ''' oUsuario, using the id in the row's first column. True takes the focused row. False looks
    ''' for the row whose id equals oUsuario.id, which is how a save reselects the row it just
    ''' wrote. An empty list sets oUsuario.id to -1 instead.
    ''' </summary>
    Private Sub pSeleccionarUsuario(bItmFocused As Boolean)
        Dim i As Integer, e As Integer

        If lvUsuarios.Items.Count > 0 Then
            If bItmFocused = True Then
                Try
                    ' FocusedItem is Nothing when no row has focus; reading Index then throws
                    ' NullReferenceException, which is caught to fall back to row 0.
                    e = lvUsuarios.FocusedItem.Index
                Catch fx As NullReferenceException
                    e = 0
                End Try
            Else
                ' If no row matches, e keeps its initial 0 and the first row is loaded; if several
                ' match, the last one wins. Setting Selected may raise ItemSelectionChanged, which
                ' also runs the view-mode reload path.
                For i = 0 To lvUsuarios.Items.Count - 1
                    If lvUsuarios.Items.Item(i).Text = oUsuario.id Then
                        e = lvUsuarios.Items.Item(i).Index
                        lvUsuarios.Items.Item(i).Selected = True
                    End If
                Next
            End If
            ' CInt requires the first column of each row to hold a numeric id.
            oUsuario = fBuscarDatosUsuario(oCNX, CInt(lvUsuarios.Items.Item(e).Text), "")
        Else
            ' -1 is the 'no user' sentinel: pMostrarUsuario returns early and pEditarUsuario
            ' refuses to edit while it holds.
            oUsuario.id = -1
            pLimpiarControles()
        End If

    End Sub

    ''' <summary>
    ''' Copies oUsuario into the form. Each permission shows inverted: a stored 1 unchecks its box
    ''' and any other value, 0 included, checks it. pGrabarUsuario writes the reverse (checked 0,
    ''' unchecked 1), so values round-trip.
    ''' </summary>
    Private Sub pMostrarUsuario()
        If oUsuario.id = -1 Then
            Exit Sub
        End If
        txtId.Text = oUsuario.id
        txtApellido.Text = oUsuario.Apellido
        txtNombre.Text = oUsuario.Nombre
        txtLogin.Text = oUsuario.Login
        ' The stored password is a hash, so it is never shown; the box is emptied instead.
        txtClave.Text = ""
        ' Reset after clearing txtClave, whose TextChanged handler sets cambioClave; without this,
        ' merely displaying a user and then saving would hash the empty box into Clave.
        oUsuario.cambioClave = False
        If oUsuario.PermisoBorrar = 1 Then
            chkBorrar.Checked = False
        Else
            chkBorrar.Checked = True
        End If
        If oUsuario.PermisoCFG = 1 Then
            chkCFG.Checked = False
        Else
            chkCFG.Checked = True
        End If
        If oUsuario.PermisoEquipos = 1 Then
            chkEquipos.Checked = False
        Else
            chkEquipos.Checked = True
        End If
        If oUsuario.PermisoFechaHora = 1 Then
            chkFechaHora.Checked = False
        Else
            chkFechaHora.Checked = True
        End If
        If oUsuario.permisoFichadas = 1 Then
            chkFichadas.Checked = False
        Else
            chkFichadas.Checked = True
        End If
        If oUsuario.PermisoInhabilitar = 1 Then
            chkInhabilitar.Checked = False
        Else
            chkInhabilitar.Checked = True
        End If
        If oUsuario.PermisoLeer = 1 Then
            chkLeer.Checked = False
        Else
            chkLeer.Checked = True
        End If
        If oUsuario.PermisoReset = 1 Then
            chkReset.Checked = False
        Else
            chkReset.Checked = True
        End If
        If oUsuario.PermisoTouchs = 1 Then
            chkTouchs.Checked = False
        Else
            chkTouchs.Checked = True
        End If
        If oUsuario.PermisoUsuarios = 1 Then
            chkUsuarios.Checked = False
        Else
            chkUsuarios.Checked = True
        End If

        If oUsuario.permisoHabilitar = 1 Then
            chkHabilitar.Checked = False
        Else
            chkHabilitar.Checked = True
        End If
        If oUsuario.permisoNumerar = 1 Then
            chkNumerar.Checked = False
        Else
            chkNumerar.Checked = True
        End If

        If oUsuario.permisoSereno = 1 Then
            chkSerenos.Checked = False
        Else
            chkSerenos.Checked = True
        End If

        If oUsuario.permisoRecorridos = 1 Then
            chkRecorridos.Checked = False
        Else
            chkRecorridos.Checked = True
        End If

        If oUsuario.permisoRondas = 1 Then
            chkRondas.Checked = False
        Else
            chkRondas.Checked = True
        End If

        If oUsuario.permisoProcesar = 1 Then
            chkProcesar.Checked = False
        Else
            chkProcesar.Checked = True
        End If

    End Sub

    Private Sub cmNuevo_Click(sender As Object, e As EventArgs) Handles cmNuevo.Click
        pNuevoUsuario()
    End Sub

    Private Sub cmEditar_Click(sender As Object, e As EventArgs) Handles cmEditar.Click
        pEditarUsuario()
    End Sub

    ''' <summary>
    ''' Switches to edit mode for the loaded user; tEDIT makes pGrabarUsuario call fEditarUsuario.
    ''' Nothing is reloaded here, so the values already shown are the ones edited.
    ''' </summary>
    Private Sub pEditarUsuario()

        If oUsuario.id = -1 Then
            MessageBox.Show("No se ha seleccionado ningun usuario", "Edicion Usuario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        oUsuario.operacion = tEDIT
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        txtApellido.Select()
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs)
        pBorrarUsuario()
        pCargarListaUsuarios("select * from usuarios order by usuario_login", lvUsuarios)
        pSeleccionarUsuario(True)
        pMostrarUsuario()

    End Sub

    ''' <summary>
    ''' Unlike the sort handlers, an empty mode or value is rejected with a message rather than
    ''' listing everything. A mode text other than the three captions adds no where clause, and the
    ''' result carries no order clause.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim sCriterio As String

        If cbBuscarPor.Text = "" Or txtDato.Text = "" Then
            MessageBox.Show("Criterio de busqueda erroneo", "Usuarios")
        Else

            sCriterio = "select * from usuarios"
            If cbBuscarPor.Text = "Apellido" Then
                sCriterio = sCriterio & " where usuario_apellido like  '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                sCriterio = sCriterio & " where usuario_nombre like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Usuario" Then
                sCriterio = sCriterio & " where usuario_login like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            End If

            pCargarListaUsuarios(sCriterio, lvUsuarios)
        End If


    End Sub

    ''' <summary>
    ''' Deletes either every checked row, when more than one is checked, or the user held in
    ''' oUsuario. Each deleted user gets one auditoria row with operation Baja and a before-text of
    ''' its id and name. The logged-in user is never deleted. The connection is opened here if it is
    ''' closed.
    ''' </summary>
    Private Sub pBorrarUsuario()
        Dim cmd As New OleDbCommand, cBorrados As Integer
        Dim iFila As Integer
        ' One audit object serves every deletion and only Antes changes per row, so all audit rows
        ' from one call share the same timestamp and author.
        Dim oAuditoria As New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()
        oAuditoria.Funcion = "Usuarios"
        oAuditoria.Operacion = "Baja"

        Try
            cmd.Connection = oCNX
            ' A failure to open is reported and ends the delete before anything is asked or
            ' removed.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        Catch oe As OleDbException
            MessageBox.Show(oe.Message)
            Exit Sub
        End Try

        ' One checked row or none falls to the Else branch, which deletes the selected user in
        ' oUsuario rather than the checked row.
        If lvUsuarios.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de un usuario seleccionado. Realmente desea eliminarlos a todos?", "Baja de usuarios.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                cBorrados = 0
                For iFila = 0 To (lvUsuarios.CheckedItems.Count - 1)

                    ' The row text is the id; the logged-in user is skipped with a message and the
                    ' loop moves on to the next row.
                    If oUsuarioLogueado.id = lvUsuarios.CheckedItems.Item(iFila).Text Then
                        MessageBox.Show("No se puede eliminar al usuario " & oUsuarioLogueado.Login & " por que es el usuario logueado", "Baja de usuarios", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' oUsuario receives the row's id and names (subitem 1 surname, subitem 2
                        ' first name) to build the SQL and the audit text; its other fields keep
                        ' their earlier values, and after the loop it holds the last checked row.
                        oUsuario.id = lvUsuarios.CheckedItems.Item(iFila).Text
                        oUsuario.Nombre = lvUsuarios.CheckedItems.Item(iFila).SubItems(2).Text
                        oUsuario.Apellido = lvUsuarios.CheckedItems.Item(iFila).SubItems(1).Text
                        Try
                            cmd.CommandText = "delete from usuarios where usuario_id = " & oUsuario.id
                            ' A row is counted and audited only when the delete actually removed
                            ' it. An OleDbException on either statement is shown, and the loop
                            ' continues. Example: three checked rows including the logged-in user
                            ' give two deletions and the message Se han eliminado 2 usuarios.
                            If cmd.ExecuteNonQuery > 0 Then
                                cBorrados += 1

                                '**** Auditor
                                oAuditoria.Antes = "Id: " & oUsuario.id & "; Usu: " & oUsuario.Apellido & " " & oUsuario.Nombre
                                ' The audit date goes in through the Date's default string form
                                ' here, whereas pGrabarUsuario builds an explicit zero-padded form
                                ' for the bdSQL database type.
                                cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                                "values " & _
                                "('" & oAuditoria.Fecha & "', " & _
                                         oAuditoria.Usuario & "," & _
                                         "'" & oAuditoria.Funcion & "'," & _
                                         "'" & Replace(oAuditoria.Antes, "'", "''") & "'," & _
                                         "'" & Replace(oAuditoria.Despues, "'", "''") & "'," & _
                                         "'" & oAuditoria.Operacion & "')"
                                cmd.ExecuteNonQuery()
                            End If
                        Catch oe As OleDbException
                            MessageBox.Show(oe.Message)
                        End Try
                    End If
                Next
            End If
        Else
            ' Confirmation comes first; the check that this is not the logged-in user runs only
            ' after OK.
            If MessageBox.Show("Realmente desea borrar al usuario" & oUsuario.Apellido & ", " & oUsuario.Nombre & " (login: " & oUsuario.Login & ").", "Baja de registrador", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                If oUsuarioLogueado.id = oUsuario.id Then
                    MessageBox.Show("No puede borrar el usuario que esta usando el sistema actualmente", "Eliminacion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Try
                    cmd.CommandText = "delete from usuarios where usuario_id = " & oUsuario.id
                    If cmd.ExecuteNonQuery > 0 Then
                        cBorrados = cBorrados + 1
                        '**** Auditoria
                        oAuditoria.Antes = "Id: " & oUsuario.id & "; Usu: " & oUsuario.Apellido & " " & oUsuario.Nombre
                        cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                        "values " & _
                        "('" & oAuditoria.Fecha & "', " & _
                                 oAuditoria.Usuario & "," & _
                                 "'" & oAuditoria.Funcion & "'," & _
                                 "'" & Replace(oAuditoria.Antes, "'", "''") & "'," & _
                                 "'" & Replace(oAuditoria.Despues, "'", "''") & "'," & _
                                 "'" & oAuditoria.Operacion & "')"
                        cmd.ExecuteNonQuery()
                    End If
                Catch oe As OleDbException
                    MessageBox.Show(oe.Message)
                End Try
            End If
        End If
        ' cBorrados picks singular or plural wording; with zero deletions (cancelled, refused or
        ' failed) nothing is reloaded here.
        If cBorrados > 0 Then
            If cBorrados > 1 Then
                MessageBox.Show("Se han eliminado " & cBorrados & " usuarios.", "Baja de usuarios", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente el usuario", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' After reloading, the focused or first row is loaded. If the table became empty,
            ' pSeleccionarUsuario has already set id -1 and cleared the fields, and the Else
            ' clears them again.
            pCargarListaUsuarios("select * from usuarios  order by usuario_apellido, usuario_nombre", lvUsuarios)
            pSeleccionarUsuario(True)
            If lvUsuarios.Items.Count > 0 Then
                pMostrarUsuario()
            Else
                pLimpiarControles()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The menu entry goes through pBorrar, which checks permission first. The context-menu and
    ''' btnBorrar handlers call pBorrarUsuario directly and rely on those entries being enabled only
    ''' by pHabilitarControles.
    ''' </summary>
    Private Sub tsmBaja_Click(sender As Object, e As EventArgs) Handles tsmBaja.Click
        pBorrar()

    End Sub

    ''' <summary>
    ''' Reloads ordered by login and redisplays the focused row even when nothing was deleted, in
    ''' addition to pBorrarUsuario's own reload on success.
    ''' </summary>
    Private Sub cmBaja_Click(sender As Object, e As EventArgs) Handles cmBaja.Click
        pBorrarUsuario()
        pCargarListaUsuarios("select * from usuarios order by usuario_login", lvUsuarios)
        pSeleccionarUsuario(True)
        pMostrarUsuario()
    End Sub

    ''' <summary>
    ''' Validates the form, copies it into oUsuario, then inserts or updates through fAltaUsuario or
    ''' fEditarUsuario according to operacion. It writes an audit row when cambio is set, reloads
    ''' the list, reselects the saved row and returns to view mode. A validation or database failure
    ''' exits early and leaves the form in edit mode with its text intact.
    ''' </summary>
    Private Sub pGrabarUsuario()
        Dim idTmp As Integer, cmd As New OleDbCommand
        Dim oAuditoria As New cAuditoria
        Dim sFecha As String = ""

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()
        oAuditoria.Funcion = "Usuarios"
        ' The before-snapshot is taken from oUsuario before any field is overwritten below; taking
        ' it later would make Antes equal Despues.
        oAuditoria.Antes = "AyN: " & oUsuario.Apellido & " " & oUsuario.Nombre & ", Log: " & _
                            oUsuario.Login & ", CFG: " & oUsuario.PermisoCFG & ", Usu: " & oUsuario.PermisoUsuarios & ", Equip: " & _
                            oUsuario.PermisoEquipos & ", Tou: " & oUsuario.PermisoTouchs & ", Leer: " & oUsuario.PermisoLeer & ", Borrar: " & _
                            oUsuario.PermisoBorrar & ", FH: " & oUsuario.PermisoFechaHora & ", Rst: " & oUsuario.PermisoReset & ", inhT: " & _
                            oUsuario.PermisoInhabilitar & ", Hab: " & oUsuario.permisoHabilitar & ", Num: " & oUsuario.permisoNumerar & _
                            ", Fich: " & oUsuario.permisoFichadas & ", Ser: " & oUsuario.permisoSereno & ", Rec: " & oUsuario.permisoRecorridos & _
                            ", Ron: " & oUsuario.permisoRondas & ", Proc: " & oUsuario.permisoProcesar
        ' tVIEW means neither New nor Edit was started, so there is nothing to save.
        If oUsuario.operacion = tVIEW Then
            MessageBox.Show("No hay ningun usuario editado o para dar de alta", "Grabacion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Length limits are 20 characters for the surname and first name and 10 for the login and
        ' password. An empty surname or first name only asks for confirmation, while a
        ' 21-character surname is rejected.
        If txtApellido.Text = "" Then
            If MessageBox.Show("No ha completado el apellido del usuario, desea grabar de todas formas?", "Confirmacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                txtApellido.Select()
                Exit Sub
            End If
        End If
        If txtApellido.Text.Length > 20 Then
            MessageBox.Show("El campo apellido acepta solo 20 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtApellido.Select()
            Exit Sub
        End If

        If txtNombre.Text = "" Then
            If MessageBox.Show("No ha completado el nombre del usuario, desea grabar de todas formas?", "Confirmacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                txtNombre.Select()
                Exit Sub
            End If
        End If
        If txtNombre.Text.Length > 20 Then
            MessageBox.Show("El campo Nombre acepta solo 20 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNombre.Select()
            Exit Sub
        End If
        ' The login is the only field that cannot be left empty.
        If txtLogin.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el campo Usuario.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtLogin.Select()
            Exit Sub
        End If
        If txtLogin.Text.Length > 10 Then
            MessageBox.Show("El campo Login acepta solo 10 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtLogin.Select()
            Exit Sub
        End If


        ' The limit applies to the typed text, before hashing.
        If txtClave.Text.Length > 10 Then
            MessageBox.Show("El campo Clave acepta solo 10 caracteres. Reingrese", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtClave.Select()
            Exit Sub
        End If

        ' An empty password asks for confirmation only on insert; on edit an untouched empty box,
        ' with cambioClave false, leaves the stored hash as it is.
        If txtClave.Text = "" Then
            If oUsuario.operacion = tNEW Then
                If MessageBox.Show("No ha ingresado una clave para el usaurio, desea contiuar grabando de todas formas?.", "Confirmacion", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    txtClave.Select()
                    Exit Sub
                End If
            End If
        End If

        oUsuario.Apellido = txtApellido.Text
        oUsuario.Nombre = txtNombre.Text
        oUsuario.Login = txtLogin.Text

        ' Only a password typed since the user was shown or created is passed to GenerarHashMD5
        ' and stored in Clave. Otherwise Clave keeps its loaded value, or the empty string set by
        ' pNuevoUsuario.
        If oUsuario.cambioClave Then
            oUsuario.Clave = GenerarHashMD5(txtClave.Text)
        End If

        ' Every permission below is written as the inverse of pMostrarUsuario: a checked box
        ' stores 0 and an unchecked box stores 1.
        If chkCFG.Checked Then
            oUsuario.PermisoCFG = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoCFG = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkEquipos.Checked Then
            oUsuario.PermisoEquipos = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoEquipos = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkLeer.Checked Then
            oUsuario.PermisoLeer = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoLeer = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkFechaHora.Checked Then
            oUsuario.PermisoFechaHora = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoFechaHora = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkInhabilitar.Checked Then
            oUsuario.PermisoInhabilitar = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoInhabilitar = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkUsuarios.Checked Then
            oUsuario.PermisoUsuarios = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoUsuarios = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkTouchs.Checked Then
            oUsuario.PermisoTouchs = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoTouchs = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkBorrar.Checked Then
            oUsuario.PermisoBorrar = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoBorrar = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkReset.Checked Then
            oUsuario.PermisoReset = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.PermisoReset = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkFichadas.Checked Then
            oUsuario.permisoFichadas = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.permisoFichadas = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkHabilitar.Checked Then
            oUsuario.permisoHabilitar = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.permisoHabilitar = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkNumerar.Checked Then
            oUsuario.permisoNumerar = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.permisoNumerar = 1        'false es permiso denegado, true accede sin restricciones
        End If


        If chkSerenos.Checked Then
            oUsuario.permisoSereno = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.permisoSereno = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkRecorridos.Checked Then
            oUsuario.permisoRecorridos = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.permisoRecorridos = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkRondas.Checked Then
            oUsuario.permisoRondas = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.permisoRondas = 1        'false es permiso denegado, true accede sin restricciones
        End If

        If chkProcesar.Checked Then
            oUsuario.permisoProcesar = 0        'false es permiso denegado, true accede sin restricciones
        Else
            oUsuario.permisoProcesar = 1        'false es permiso denegado, true accede sin restricciones
        End If

        ' Despues is built after the permission mapping so it records the values actually being
        ' saved; the password never appears in it, only a marker when it changed.
        oAuditoria.Despues = "AyN: " & oUsuario.Apellido & " " & oUsuario.Nombre
        If oUsuario.cambioClave Then
            oAuditoria.Despues = oAuditoria.Despues & "; Cambio de clave"
        End If
        oAuditoria.Despues = oAuditoria.Despues & ", Log: " & _
                            oUsuario.Login & ", CFG: " & oUsuario.PermisoCFG & ", Usu: " & oUsuario.PermisoUsuarios & ", Equip: " & _
                            oUsuario.PermisoEquipos & ", Tou: " & oUsuario.PermisoTouchs & ", Leer: " & oUsuario.PermisoLeer & ", Borrar: " & _
                            oUsuario.PermisoBorrar & ", FH: " & oUsuario.PermisoFechaHora & ", Rst: " & oUsuario.PermisoReset & ", inhT: " & _
                            oUsuario.PermisoInhabilitar & ", Hab: " & oUsuario.permisoHabilitar & ", Num: " & oUsuario.permisoNumerar & _
                            ", Fich: " & oUsuario.permisoFichadas & ", Ser: " & oUsuario.permisoSereno & ", Rec: " & oUsuario.permisoRecorridos & _
                            ", Ron: " & oUsuario.permisoRondas & ", Proc: " & oUsuario.permisoProcesar

        ' An insert empties the before-text, since there was no prior row.
        If oUsuario.operacion = tNEW Then
            oAuditoria.Antes = ""
            oAuditoria.Operacion = "Alta"
            ' A positive result is the new id, kept so the list can reselect the new row. eLOGIN
            ' signals a duplicate login, and any other non-positive value is reported as an
            ' unknown error.
            idTmp = fAltaUsuario(oCNX, oUsuario)
            If idTmp > 0 Then
                oUsuario.id = idTmp
            Else
                If idTmp = eLOGIN Then
                    MessageBox.Show("El usuario ingresado ya existe, selecciones otro codigo para ingreso al sistema.", "Alta de usuario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The typed login is selected so it can be overtyped; the form stays in insert
                    ' mode, with oUsuario already holding the form values.
                    txtLogin.Select()
                    txtLogin.SelectAll()
                    Exit Sub
                Else
                    MessageBox.Show("Error desconocido", "Alta de usuario", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        Else
            oAuditoria.Operacion = "Edicion"
            ' fEditarUsuario returns 0 on success and eLOGIN when the login clashes with another
            ' user; any failure exits before the audit row and the list reload.
            idTmp = fEditarUsuario(oCNX, oUsuario)

            If idTmp = 0 Then
                MessageBox.Show("Se ha actualizado al usuario con exito.", "Edicion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If idTmp = eLOGIN Then
                    MessageBox.Show("No se actualizaron los datos del usuario por que el usuario (login) ingresado ya existe.", "Edicion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtLogin.Select()
                    txtLogin.SelectAll()
                    Exit Sub
                Else
                    MessageBox.Show("No se actualizaron los datos del usuario debido a un error desconocido.", "Edicion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

        End If

        ' The audit row is written only when a TextChanged or Click handler set cambio. An audit
        ' failure only produces a warning, since the user row has already been saved.
        If oUsuario.cambio = True Then
            Try
                cmd.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                ' For bdSQL the date is sent as text parsed with convert style 120 (yyyy-mm-dd
                ' hh:mi:ss), each part zero-padded by Format with 00, so month 4 becomes 04 and
                ' second 7 becomes 07. Other database types get the Date's default string form.
                If oSistemaCFG.tipoBD = bdSQL Then
                    sFecha = oAuditoria.Fecha.Year & "-" & Format(oAuditoria.Fecha.Month, "00") & "-" & Format(oAuditoria.Fecha.Day, "00") & " " & _
                             Format(oAuditoria.Fecha.Hour, "00") & ":" & Format(oAuditoria.Fecha.Minute, "00") & ":" & Format(oAuditoria.Fecha.Second, "00")
                    cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                                            "values ( convert(datetime,'" + sFecha + "',120), " & _
                                            oAuditoria.Usuario & "," & _
                                         "'" & oAuditoria.Funcion & "'," & _
                                         "'" & Replace(oAuditoria.Antes, "'", "''") & "'," & _
                                         "'" & Replace(oAuditoria.Despues, "'", "''") & "'," & _
                                         "'" & oAuditoria.Operacion & "')"
                Else
                    cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                                        "values " & _
                                       "('" & oAuditoria.Fecha & "', " & _
                                            oAuditoria.Usuario & "," & _
                                         "'" & oAuditoria.Funcion & "'," & _
                                         "'" & Replace(oAuditoria.Antes, "'", "''") & "'," & _
                                         "'" & Replace(oAuditoria.Despues, "'", "''") & "'," & _
                                         "'" & oAuditoria.Operacion & "')"

                End If

                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message & ". cmd: " & cmd.CommandText, "Rutina auditoria grabacion de usuarios", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        ' After the reload, pSeleccionarUsuario(False) finds the row whose id equals oUsuario.id,
        ' which for an insert is the id just returned.
        pCargarListaUsuarios("select * from usuarios order by login", lvUsuarios)
        Me.pSeleccionarUsuario(False)
        Me.pMostrarUsuario()
        ' View mode is restored last, leaving only the permitted browse actions enabled.
        oUsuario.operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    ''' <summary>
    ''' Full reset of the detail area, used for New and when the list is empty. All permission boxes
    ''' end unchecked, which pGrabarUsuario would save as 1. Emptying non-empty boxes raises their
    ''' TextChanged handlers and so sets cambio and cambioClave.
    ''' </summary>
    Private Sub pLimpiarControles()
        txtId.Text = ""
        txtApellido.Text = ""
        txtNombre.Text = ""
        txtLogin.Text = ""
        txtClave.Text = ""
        chkCFG.Checked = False
        chkUsuarios.Checked = False
        chkEquipos.Checked = False
        chkTouchs.Checked = False
        chkLeer.Checked = False
        chkBorrar.Checked = False
        chkFechaHora.Checked = False
        chkReset.Checked = False
        chkInhabilitar.Checked = False
        chkHabilitar.Checked = False
        chkNumerar.Checked = False
        chkFichadas.Checked = False

        chkSerenos.Checked = False
        chkRecorridos.Checked = False
        chkRondas.Checked = False
        chkProcesar.Checked = False
    End Sub

    ''' <summary>
    ''' Checks every row; once more than one is checked, pBorrarUsuario switches to multi-row
    ''' deletion.
    ''' </summary>
    Private Sub SeleccionarTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarTodosToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items.Item(i).Checked = True
        Next
    End Sub

    Private Sub tsmEditar_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click
        pEditarUsuario()
    End Sub

    ''' <summary>
    ''' Unchecks every row, so a following delete acts on the selected user only.
    ''' </summary>
    Private Sub SeleccionarNingunoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarNingunoToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items.Item(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Same effect as the Seleccionar ninguno menu entry.
    ''' </summary>
    Private Sub ToolStripLabel8_Click(sender As Object, e As EventArgs) Handles ToolStripLabel8.Click

        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items.Item(i).Checked = False
        Next
    End Sub

    Private Sub ToolStripLabel7_Click(sender As Object, e As EventArgs) Handles ToolStripLabel7.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items.Item(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Context-menu version of checking every row.
    ''' </summary>
    Private Sub cmTodos_Click(sender As Object, e As EventArgs) Handles cmTodos.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items.Item(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Context-menu version of unchecking every row.
    ''' </summary>
    Private Sub cmNinguno_Click(sender As Object, e As EventArgs) Handles cmNinguno.Click
        Dim i As Integer
        For i = 0 To lvUsuarios.Items.Count - 1
            lvUsuarios.Items.Item(i).Checked = False
        Next
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs)
        pNuevoUsuario()
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs)
        pGrabarUsuario()
    End Sub

    ''' <summary>
    ''' Permission gate for deletion: only a logged-in user with PermisoUsuarios 0 reaches
    ''' pBorrarUsuario. The list is then reloaded by login and the focused row redisplayed, whether
    ''' or not anything was deleted.
    ''' </summary>
    Private Sub pBorrar()
        If oUsuarioLogueado.PermisoUsuarios = 0 Then
            Me.pBorrarUsuario()
            'Recargo el listview 
            pCargarListaUsuarios("select * from usuarios order by usuario_login", lvUsuarios)
            Me.pSeleccionarUsuario(True)
            Me.pMostrarUsuario()

        Else
            MessageBox.Show("Ud. no tiene permisos para realizar la operacion", "Permiso denegado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Leaves edit or insert mode without saving or reloading. The fields keep whatever was typed
    ''' until another row is selected, and operacion returns to tVIEW, so a later save is refused.
    ''' </summary>
    Private Sub pCancelarUsuario()
        pInhabilitarControles()
        pHabilitarControles()
        oUsuario.operacion = tVIEW
    End Sub

    Private Sub btnSalir_Click_1(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btnBorrar_Click_1(sender As Object, e As EventArgs)
        pBorrar()

    End Sub

    Private Sub btnGrabar_Click_1(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarUsuario()
    End Sub

    Private Sub btnNuevo_Click_1(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevoUsuario()
    End Sub
    Private Sub btnNuevo_Click_2(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevoUsuario()
    End Sub
    Private Sub btnBorrar_Click_2(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarUsuario()
    End Sub

    Private Sub btnSalir_Click_2(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarUsuario()
    End Sub

    ''' <summary>
    ''' Checks every permission box. Setting Checked from code does not raise Click, so cambio is
    ''' set explicitly for the save to write an audit row.
    ''' </summary>
    Private Sub ToolStripLabel5_Click(sender As Object, e As EventArgs) Handles ToolStripLabel5.Click
        chkCFG.Checked = True
        chkUsuarios.Checked = True
        chkEquipos.Checked = True
        chkTouchs.Checked = True
        chkLeer.Checked = True
        chkBorrar.Checked = True
        chkFechaHora.Checked = True
        chkReset.Checked = True
        chkFichadas.Checked = True

        chkNumerar.Checked = True
        chkHabilitar.Checked = True
        chkInhabilitar.Checked = True

        chkSerenos.Checked = True
        chkRecorridos.Checked = True
        chkRondas.Checked = True
        chkProcesar.Checked = True

        oUsuario.cambio = True
    End Sub

    ''' <summary>
    ''' Unchecks every permission box, so all would be saved as 1; cambio is set explicitly for the
    ''' same reason as in ToolStripLabel5_Click.
    ''' </summary>
    Private Sub ToolStripLabel6_Click(sender As Object, e As EventArgs) Handles ToolStripLabel6.Click
        oUsuario.cambio = True
        chkCFG.Checked = False
        chkUsuarios.Checked = False
        chkEquipos.Checked = False
        chkTouchs.Checked = False
        chkLeer.Checked = False
        chkBorrar.Checked = False
        chkFechaHora.Checked = False
        chkReset.Checked = False

        chkNumerar.Checked = False
        chkHabilitar.Checked = False
        chkInhabilitar.Checked = False

        chkFichadas.Checked = False

        chkSerenos.Checked = False
        chkRecorridos.Checked = False
        chkRondas.Checked = False
        chkProcesar.Checked = False
        oUsuario.cambio = True
    End Sub

    Private Sub btnCancelar_Click_1(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarUsuario()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        pCancelarUsuario()
    End Sub

    ''' <summary>
    ''' Any text change in the detail boxes marks the user as changed for the audit decision in
    ''' pGrabarUsuario; this also fires when pMostrarUsuario or pLimpiarControles fill or empty the
    ''' boxes.
    ''' </summary>
    Private Sub txtId_TextChanged(sender As Object, e As EventArgs) Handles txtId.TextChanged
        oUsuario.cambio = True
    End Sub

    Private Sub txtApellido_TextChanged(sender As Object, e As EventArgs) Handles txtApellido.TextChanged
        oUsuario.cambio = True
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged
        oUsuario.cambio = True
    End Sub

    Private Sub txtLogin_TextChanged(sender As Object, e As EventArgs) Handles txtLogin.TextChanged
        oUsuario.cambio = True
    End Sub

    ''' <summary>
    ''' Text in the password box also marks it for hashing on save; pMostrarUsuario and
    ''' pNuevoUsuario clear this flag again right after emptying the box.
    ''' </summary>
    Private Sub txtClave_TextChanged(sender As Object, e As EventArgs) Handles txtClave.TextChanged
        oUsuario.cambio = True
        oUsuario.cambioClave = True
    End Sub

    ''' <summary>
    ''' Click fires on user interaction, not when code sets Checked, so displaying a user does not
    ''' set cambio through the permission boxes.
    ''' </summary>
    Private Sub chkCFG_Click(sender As Object, e As EventArgs) Handles chkCFG.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkUsuarios_Click(sender As Object, e As EventArgs) Handles chkUsuarios.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkGrupos_Click(sender As Object, e As EventArgs)
        oUsuario.cambio = True
    End Sub

    Private Sub chkReset_Click(sender As Object, e As EventArgs) Handles chkReset.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkFechaHora_Click(sender As Object, e As EventArgs) Handles chkFechaHora.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkLeer_Click(sender As Object, e As EventArgs) Handles chkLeer.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkTouchs_Click(sender As Object, e As EventArgs) Handles chkTouchs.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkEquipos_Click(sender As Object, e As EventArgs) Handles chkEquipos.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkBorrar_Click(sender As Object, e As EventArgs) Handles chkBorrar.Click
        oUsuario.cambio = True
    End Sub

    ''' <summary>
    ''' Header label that re-sorts by id, applying the same optional search filter as
    ''' lvUsuarios_ColumnClick but with the column names apellido, nombre, login and idUsuario, as
    ''' the Load query uses.
    ''' </summary>
    Private Sub lblLstID_Click(sender As Object, e As EventArgs) Handles lblLstID.Click
        Dim sCriterio As String = ""

        sCriterio = "select * from usuarios "
        If Not (cbBuscarPor.Text = "" Or txtDato.Text = "") Then

            If cbBuscarPor.Text = "Apellido" Then
                sCriterio = sCriterio & " where apellido like  '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                sCriterio = sCriterio & " where nombre like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Usuario" Then
                sCriterio = sCriterio & " where login like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            End If
        End If
        sCriterio = sCriterio & "order by idUsuario"
        pCargarListaUsuarios(sCriterio, lvUsuarios)

    End Sub

    ''' <summary>
    ''' Same filter as lblLstID_Click, ordered by surname.
    ''' </summary>
    Private Sub lblLstApellido_Click(sender As Object, e As EventArgs) Handles lblLstApellido.Click
        Dim sCriterio As String = ""

        sCriterio = "select * from usuarios "
        If Not (cbBuscarPor.Text = "" Or txtDato.Text = "") Then

            If cbBuscarPor.Text = "Apellido" Then
                sCriterio = sCriterio & " where apellido like  '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                sCriterio = sCriterio & " where nombre like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Usuario" Then
                sCriterio = sCriterio & " where login like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            End If
        End If
        sCriterio = sCriterio & "order by apellido"
        pCargarListaUsuarios(sCriterio, lvUsuarios)

    End Sub

    ''' <summary>
    ''' Same filter as lblLstID_Click, ordered by first name.
    ''' </summary>
    Private Sub lblLstNombre_Click(sender As Object, e As EventArgs) Handles lblLstNombre.Click
        Dim sCriterio As String = ""

        sCriterio = "select * from usuarios "
        If Not (cbBuscarPor.Text = "" Or txtDato.Text = "") Then

            If cbBuscarPor.Text = "Apellido" Then
                sCriterio = sCriterio & " where apellido like  '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                sCriterio = sCriterio & " where nombre like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Usuario" Then
                sCriterio = sCriterio & " where login like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            End If
        End If
        sCriterio = sCriterio & "order by nombre"
        pCargarListaUsuarios(sCriterio, lvUsuarios)

    End Sub

    ''' <summary>
    ''' Same filter as lblLstID_Click, ordered by login.
    ''' </summary>
    Private Sub lblLstLogin_Click(sender As Object, e As EventArgs) Handles lblLstLogin.Click
        Dim sCriterio As String = ""

        sCriterio = "select * from usuarios "
        If Not (cbBuscarPor.Text = "" Or txtDato.Text = "") Then

            If cbBuscarPor.Text = "Apellido" Then
                sCriterio = sCriterio & " where apellido like  '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                sCriterio = sCriterio & " where nombre like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Usuario" Then
                sCriterio = sCriterio & " where login like '%" & Replace(txtDato.Text, "'", "''") & "%'"
            End If
        End If
        sCriterio = sCriterio & "order by login"
        pCargarListaUsuarios(sCriterio, lvUsuarios)
    End Sub

    ''' <summary>
    ''' Shows a hand cursor over the sortable header labels.
    ''' </summary>
    Private Sub lblLstID_MouseMove(sender As Object, e As EventArgs) Handles lblLstID.MouseMove
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
    End Sub

    Private Sub lblLstNombre_MouseMove(sender As Object, e As EventArgs) Handles lblLstNombre.MouseMove
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand

    End Sub

    Private Sub lblLstLogin_MouseMove(sender As Object, e As EventArgs) Handles lblLstLogin.MouseMove
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
    End Sub

    Private Sub lblLstApellido_MouseMove(sender As Object, e As MouseEventArgs) Handles lblLstApellido.MouseMove
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
    End Sub

    ''' <summary>
    ''' Like the other permission boxes, a user click marks the record as changed for the audit
    ''' decision.
    ''' </summary>
    Private Sub chkFichadas_Click(sender As Object, e As EventArgs) Handles chkFichadas.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkSerenos_Click(sender As Object, e As EventArgs) Handles chkSerenos.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkRondas_Click(sender As Object, e As EventArgs) Handles chkRondas.Click
        oUsuario.cambio = True
    End Sub

    Private Sub chkRecorridos_Click(sender As Object, e As EventArgs) Handles chkRecorridos.Click
        oUsuario.cambio = True
    End Sub

    ''' <summary>
    ''' Same change marking for the last permission box.
    ''' </summary>
    Private Sub chkProcesar_Click(sender As Object, e As EventArgs) Handles chkProcesar.Click
        oUsuario.cambio = True
    End Sub
End Class
