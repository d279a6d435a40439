''' <summary>
''' Maintains the rondas table through one form. A ListView lists the rows, a data panel shows the
''' record held in the shared oRonda object, and buttons, main-menu items and context-menu items all
''' call shared procedures for new, edit, save, cancel and delete. oRonda carries the current id,
''' its field values and the operacion mode (tVIEW, tNEW, tEDIT) between calls: pSeleccionarRonda
''' loads it from the list, pMostrarRonda copies it to the controls, and pGrabarRonda copies the
''' controls back into it before writing. Control states are reset by pInhabilitarControles followed
''' by one of the two enabling procedures, and those enable anything only when the logged-in user's
''' permisoRondas is 0. Each successful save or delete writes an audit record and reloads the list.
''' </summary>
Public Class FormRondas

    Private Sub FormRondas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'limpia los controles
        pLimpiarRonda()
        ' The combos hold names only; pGrabarRonda turns the chosen names back into ids with a
        ' lookup query at save time.
        pCargarCombo("select ser_apynom as descripcion from serenos order by ser_apynom", cbSerenos, oCNX)
        pCargarCombo("select rec_descripcion as descripcion from recorridos order by rec_descripcion", cbRecorridos, oCNX)
        'muestra registros
        pCargarRondas("select * from rondas order by ron_descripcion", lvRondas)
        ' False means the row is matched by oRonda.idRonda. If no row matches, the first row is
        ' taken and pMostrarRonda then shows it.
        pSeleccionarRonda(False)
        pMostrarRonda()
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Public Sub pNuevaRonda()
        'establece operacion
        oRonda.operacion = tNEW
        ' -1 keeps pMostrarRonda from filling anything, since it only shows records whose idRonda
        ' is greater than 0.
        oRonda.idRonda = -1
        'cambia estados de los controles
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        'limpia los controles
        pLimpiarRonda()
    End Sub

    Public Sub pLimpiarRonda()
        'informacion general
        txtID.Text = ""
        txtDes.Text = ""
        cbRecorridos.Text = ""
        cbSerenos.Text = ""
        ' Clearing Text alone can leave an item selected; SelectedIndex -1 removes the selection
        ' so no earlier sereno or recorrido remains chosen.
        cbRecorridos.SelectedIndex = -1
        cbSerenos.SelectedIndex = -1
        txtCom.Text = ""
        txtFre.Text = ""
        txtVec.Text = ""
        'dias de la ronda
        chkLunes.Checked = False
        chkMartes.Checked = False
        chkMiercoles.Checked = False
        chkJueves.Checked = False
        chkViernes.Checked = False
        chkSabado.Checked = False
        chkDomingo.Checked = False
    End Sub

    Public Sub pSeleccionarRonda(ByVal bItmFocused As Boolean)
        ' Defaults to row 0. That row is used when no row matches the id, or when FocusedItem is
        ' Nothing and the NullReferenceException below is swallowed.
        Dim itmSeleccionado As Integer = 0

        If lvRondas.Items.Count > 0 Then

            Try
                If bItmFocused Then
                    itmSeleccionado = lvRondas.FocusedItem.Index
                Else
                    For i As Integer = 0 To lvRondas.Items.Count - 1
                        ' Text is the id column, and VB converts it for the comparison. Every
                        ' matching row is marked Selected and the last match wins. Setting
                        ' Selected can raise lvRondas.SelectedIndexChanged, which calls this
                        ' procedure again with True.
                        If lvRondas.Items(i).Text = oRonda.idRonda Then
                            itmSeleccionado = lvRondas.Items(i).Index
                            lvRondas.Items(i).Selected = True
                        End If
                    Next
                End If
            Catch ex As NullReferenceException

            End Try
            'capturo el id de la ronda
            oRonda.idRonda = lvRondas.Items(itmSeleccionado).Text
            ' Replaces oRonda with whatever fBuscarRonda returns for that id, so callers that need
            ' a particular operacion set it after this call.
            oRonda = fBuscarRonda(oRonda.idRonda, oCNX)
        End If
    End Sub

    Public Sub pMostrarRonda()
        ' For ids of 0 or below (a new ronda uses -1), the controls are left untouched, so callers
        ' clear them first when an empty panel is wanted.
        If oRonda.idRonda > 0 Then
            txtID.Text = oRonda.idRonda
            txtDes.Text = oRonda.Descripcion
            txtCom.Text = oRonda.Comienzo
            txtFre.Text = oRonda.Frecuencia
            txtVec.Text = oRonda.Veces
            ' The stored ids are turned back into display names by one lookup query per combo.
            cbSerenos.Text = fBuscarDescripcion("select ser_apynom as descripcion  from serenos where idsereno = " & oRonda.idSereno, oCNX)
            cbRecorridos.Text = fBuscarDescripcion("select rec_descripcion as descripcion from recorridos where idrecorrido = " & oRonda.idRecorrido, oCNX)
            ' pGrabarRonda stores Dias as one letter per checked day, and each checkbox here is
            ' set from oRonda.fDiaActivo for its Spanish day name.
            chkLunes.Checked = oRonda.fDiaActivo("Lunes")
            chkMartes.Checked = oRonda.fDiaActivo("Martes")
            chkMiercoles.Checked = oRonda.fDiaActivo("Miercoles")
            chkJueves.Checked = oRonda.fDiaActivo("Jueves")
            chkViernes.Checked = oRonda.fDiaActivo("Viernes")
            chkSabado.Checked = oRonda.fDiaActivo("Sabado")
            chkDomingo.Checked = oRonda.fDiaActivo("Domingo")
        End If
    End Sub

    Public Sub pInhabilitarControles()

        ' Turns every command off. The two enabling procedures then turn on only their own subset,
        ' so this must run before either of them.
        txtID.Enabled = False
        PanelDatos.Enabled = False
        btnCancelar.Enabled = False
        btnGrabar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        tsmNuevo.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False
        tsmGrabar.Enabled = False
        tsmCancelar.Enabled = False
        ctsmNuevo.Enabled = False
        ctsmBorrar.Enabled = False
        ctsmEditar.Enabled = False
        ctsmGrabar.Enabled = False
        ctsmCancelar.Enabled = False
    End Sub

    Private Sub pHabilitarControlesEdicion()
        'Funcion para habilitar controles cuando se esta editando un registro

        If oUsuarioLogueado.permisoRondas = 0 Then

            ' Only a permisoRondas of 0 unlocks the data panel and the save and cancel commands.
            ' Any other value leaves the form read-only after pInhabilitarControles.
            PanelDatos.Enabled = True
            btnCancelar.Enabled = True
            btnGrabar.Enabled = True
            tsmGrabar.Enabled = True
            tsmCancelar.Enabled = True
            ctsmGrabar.Enabled = True
            ctsmCancelar.Enabled = True

        End If
    End Sub

    Public Sub pHabilitarControles()
        'Funcion para habilitar los controles despues de las edicion de un registro

        If oUsuarioLogueado.permisoRondas = 0 Then
            ' Uses the same permission rule for the browse commands. Grabar is not enabled here,
            ' so saving can only be reached from edit mode.
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            tsmNuevo.Enabled = True
            tsmBorrar.Enabled = True
            tsmEditar.Enabled = True
            ctsmNuevo.Enabled = True
            ctsmBorrar.Enabled = True
            ctsmEditar.Enabled = True
            ctsmCancelar.Enabled = True
        End If

        ' Focus returns to the list whatever the permission value.
        lvRondas.Select()

    End Sub

    '----------------------------------------------------------------
    'Operaciones sobre los datos
    '----------------------------------------------------------------
    Sub pEditarRondas()

        'establece operacion
        oRonda.operacion = tEDIT
        'cambia estados de los controles
        pInhabilitarControles()
        pHabilitarControlesEdicion()

        ' oRonda keeps its current id and values, which pGrabarRonda later changes from the form
        ' and passes to fEditarRonda.
        oRonda.cambio = False

    End Sub

    ''' <summary>
    ''' Operacion tNEW means new and tEDIT means edit. On cancel it returns to tVIEW.
    ''' </summary>
    Public Sub pCancelarRonda()
        'cambia estados de los controles
        pInhabilitarControles()
        pHabilitarControles()
        lvRondas.Select()
        'mostrar la ronda actual
        If oRonda.operacion > tVIEW Then
            'selecicono xq automaticamente deslecciona
            pSeleccionarRonda(True)
            ' pSeleccionarRonda(True) has just replaced oRonda with the focused row's record from
            ' fBuscarRonda. Any values pGrabarRonda copied from the form are therefore dropped
            ' before the panel is redrawn.
            pMostrarRonda()
        End If
        'establece operacion
        oRonda.operacion = tVIEW
    End Sub

    Private Sub pGrabarRonda()
        'actualiza los datos de la ronda
        Dim oCMD As New OleDb.OleDbCommand()
        Dim oAud As New cAuditoria
        Dim iResultado As Integer

        oAud.Usuario = oUsuarioLogueado.id
        oAud.Fecha = Now
        oAud.Funcion = "Rondas"
        ' Captured before the form values are copied into oRonda, so it records the values as they
        ' were loaded. For an Alta it is blanked further down.
        oAud.Antes = "id: " & oRonda.idRonda & "; Des: " & oRonda.Descripcion & "idSer: " & oRonda.idSereno & "; idRec: " & oRonda.idRecorrido & "Com: " & oRonda.Comienzo & "; Fre: " & oRonda.Frecuencia & "Vec: " & oRonda.Veces & "; Dias: " & oRonda.Dias
        ' CInt below throws on empty or non-numeric text, so such text stops the save here.
        If Not (IsNumeric(Trim(txtCom.Text)) And IsNumeric(Trim(txtFre.Text)) And IsNumeric(Trim(txtVec.Text))) Then
            MessageBox.Show("Debe escribir comienzo, frecuencia y veces con numeros.")
            txtCom.Select()
            Exit Sub
        End If
        'cargo los valores de textbox en el objeto actual
        'informacion general
        oRonda.Descripcion = Mid(Trim(txtDes.Text), 1, 40)
        ' IsNumeric also accepts decimals, which CInt rounds to the nearest even integer: "2.5"
        ' becomes 2 and "3.5" becomes 4.
        oRonda.Comienzo = CInt(Trim(txtCom.Text))
        oRonda.Frecuencia = CInt(Trim(txtFre.Text))
        oRonda.Veces = CInt(Trim(txtVec.Text))
        ' Single quotes are doubled so a name containing an apostrophe stays inside the SQL
        ' literal. The id is found by exact match on the trimmed combo text.
        oRonda.idSereno = fBuscarID("select idsereno as id from serenos where ser_apynom = '" & Replace(Trim(cbSerenos.Text), "'", "''") & "'", oCNX)
        oRonda.idRecorrido = fBuscarID("select idrecorrido as id from recorridos where rec_descripcion = '" & Replace(Trim(cbRecorridos.Text), "'", "''") & "'", oCNX)
        oRonda.Dias = ""
        If chkLunes.Checked Then oRonda.Dias = "L"
        If chkMartes.Checked Then oRonda.Dias += "M"
        If chkMiercoles.Checked Then oRonda.Dias += "I"
        If chkJueves.Checked Then oRonda.Dias += "J"
        If chkViernes.Checked Then oRonda.Dias += "V"
        If chkSabado.Checked Then oRonda.Dias += "S"
        If chkDomingo.Checked Then oRonda.Dias += "D"

        oAud.Despues = "id: " & oRonda.idRonda & "; Des: " & oRonda.Descripcion & "idSer: " & oRonda.idSereno & "; idRec: " & oRonda.idRecorrido & "Com: " & oRonda.Comienzo & "; Fre: " & oRonda.Frecuencia & "Vec: " & oRonda.Veces & "; Dias: " & oRonda.Dias
        ' This check runs after oRonda has already taken the form values, so on exit oRonda keeps
        ' them until a cancel or a new selection reloads it.
        If Trim(txtDes.Text).Length <= 0 Then
            MessageBox.Show("Debe escribir la descripcion de la ronda.")
            txtDes.Select()
            Exit Sub
        End If

        ' Only shortens what the text box shows; oRonda.Descripcion was already cut to 40 above.
        If txtDes.Text.Length > 40 Then
            txtDes.Text = Mid(txtDes.Text, 1, 40)
        End If

        '------------------------------------------------------------
        'Alta o Edicion de la ronda en BD
        If oRonda.operacion = tNEW Then
            'inserta un nuevo registro
            oAud.Operacion = "Alta"
            ' A new row has no earlier state, so the audit's before text is emptied.
            oAud.Antes = ""
            iResultado = fAltaRonda(oCNX, oRonda)

            ' Only 0 lets the audit and the reload below run. eDESCONOCIDO shows a message; any
            ' other value ends without a message and stays in edit mode.
            If iResultado = 0 Then

            ElseIf iResultado = eDESCONOCIDO Then
                MessageBox.Show("error desconocido")
            End If
        ElseIf oRonda.operacion = tEDIT Then
            'actualiza la ronda actual
            oAud.Operacion = "Edicion"

            iResultado = fEditarRonda(oCNX, oRonda)

            If iResultado = 0 Then
                'grabo con exito el registro
            ElseIf iResultado = eDESCONOCIDO Then
                MessageBox.Show("La ronda no se pudo actualizar debido a un problema desconocido.", "Edicion de recorrido.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        'grabar auditoria
        If iResultado = 0 Then
            ' iResultado is never assigned when operacion is neither tNEW nor tEDIT, so it stays 0
            ' and the audit and reload also run in that case. The connection is opened here if
            ' closed before fGrabarAuditoria receives it.
            oCMD.Connection = oCNX
            Try
                If oCNX.State = ConnectionState.Closed Then oCNX.Open()

                fGrabarAuditoria(oAud, oCNX, "pGrabarRonda")
            Catch ex As Exception
                MessageBox.Show(ex.Message & " cmd: " & oCMD.CommandText, "Rutina pGrabarRonda", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Marking the failure here skips the reload below and leaves the form in edit
                ' mode.
                iResultado = eDESCONOCIDO
            End Try

        End If

        If iResultado = 0 Then

            'muestra registros
            pCargarRondas("select * from rondas order by ron_descripcion", lvRondas)

            'intenta resaltar las filas previa asignacion de colores
            lvRondas = fInterlinearLista(lvRondas, Color.LightGray)

            ' Reselects by oRonda.idRonda so the saved ronda stays in view. If that id is not in
            ' the reloaded list, the first row is shown instead.
            pSeleccionarRonda(False)
            pMostrarRonda()
            pInhabilitarControles()
            pHabilitarControles()
        End If

    End Sub

    Public Sub pBorrarRonda()
        'borran fisicamente el registro
        Dim oCMD As New OleDb.OleDbCommand
        Dim i As Integer
        Dim itmBorrados As Integer
        Dim oAud As New cAuditoria

        oAud.Usuario = oUsuarioLogueado.id
        oAud.Fecha = Now
        oAud.Funcion = "Rondas"
        oAud.Operacion = "Baja"
        ' Only the single-delete path keeps this text. The checked-rows loop rewrites Antes with
        ' just the id and description of each row.
        oAud.Antes = "id: " & oRonda.idRonda & "; Des: " & oRonda.Descripcion & "idSer: " & oRonda.idSereno & "; idRec: " & oRonda.idRecorrido & "Com: " & oRonda.Comienzo & "; Fre: " & oRonda.Frecuencia & "Vec: " & oRonda.Veces & "; Dias: " & oRonda.Dias

        Try
            oCMD.Connection = oCNX
            ' The connection is opened before any confirmation, so an open failure ends the
            ' procedure without a prompt.
            If (oCNX.State = ConnectionState.Closed) Then
                oCNX.Open()
            End If
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Error = " & ex.Message, "Rutina Borrar Rondas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        itmBorrados = 0

        'consulta si hay mas de uno chequeado para borrar
        If lvRondas.CheckedItems.Count > 0 Then
            ' Any checked row, even a single one, sends the delete down this path instead of
            ' deleting the ronda shown in the panel. Answering No deletes nothing.
            If MessageBox.Show("Hay mas de una ronda seleccionada. Realmente desdea eliminar a todas?", "Baja de Rondas", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            'borro cada ronda chequeada de la BD y de la lista visible
            For i = 0 To lvRondas.CheckedItems.Count - 1

                ' Always index 0: each successful delete removes that row from CheckedItems, and a
                ' failed one unchecks it, which moves the next checked row to the front. The For
                ' bound is read once, so the loop runs the original checked count.
                oRonda.idRonda = lvRondas.CheckedItems.Item(0).Text
                ' oRonda is overwritten with each checked row's id and description, so after the
                ' loop it holds the last row processed.
                oRonda.Descripcion = lvRondas.CheckedItems.Item(0).SubItems(1).Text

                Try
                    oCMD.CommandText = "delete from rondas where idronda  = " & oRonda.idRonda
                    oCMD.ExecuteNonQuery()
                    'grabo en la auditoria el registro borrado

                    oAud.Antes = "id: " & oRonda.idRonda & ", Des: " & oRonda.Descripcion
                    fGrabarAuditoria(oAud, oCNX, "pBorrarRonda")

                    'borro de la lista y actualizo el contador de registros borrados
                    lvRondas.CheckedItems.Item(0).Remove()
                    itmBorrados += 1

                Catch ex As OleDb.OleDbException
                    MessageBox.Show("Error = " & ex.Message, "Rutina Borrar Rondas", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' A failed row stays in the list but is unchecked, so it is not counted in
                    ' itmBorrados.
                    lvRondas.CheckedItems.Item(0).Checked = False
                End Try

            Next
        Else
            'pide confirmación antes de borrar la ronda actual
            If MessageBox.Show("Realmente desea borrar la ronda " & oRonda.Descripcion, "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                Try
                    ' Deletes the id currently held in oRonda, which is the displayed ronda. The
                    ' list is not touched here; it is rebuilt below.
                    oCMD.CommandText = "delete from rondas where idronda  = " & oRonda.idRonda
                    oCMD.ExecuteNonQuery()
                    itmBorrados += 1

                    fGrabarAuditoria(oAud, oCNX, "pBorrarRondas")

                Catch ex As OleDb.OleDbException
                    MessageBox.Show("Error = " & ex.Message & " - CMD: " & oCMD.CommandText, "Rutina Borrar Rondas", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

        ' When nothing was deleted, the list is not reloaded and the panel keeps its current
        ' values.
        If itmBorrados > 0 Then
            'informa resultado de la operacion
            If itmBorrados > 1 Then
                MessageBox.Show("Se han eliminado " & itmBorrados & " rondas.", "Baja de ronda", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente la ronda.", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'Actualizo variable global para informar tablas siguientes cada vez que hay deletes
            oTouch.Operacion = tVIEW
            pCargarRondas("select * from rondas order by ron_descripcion", lvRondas)
            ' After a multi-delete, oRonda.idRonda is the last processed row. If that row was
            ' deleted it no longer matches, so the first row is selected. With an empty list
            ' nothing is selected, and the panel is cleared below.
            pSeleccionarRonda(False)
            'mostramos
            If lvRondas.Items.Count > 0 Then
                pMostrarRonda()
            Else
                pLimpiarRonda()
            End If

            pInhabilitarControles()
            pHabilitarControles()

        End If
    End Sub


    '----------------------------------------------------------------
    'manejo del evento click sobre los botones de la barra de tareas
    '----------------------------------------------------------------
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Buttons, main-menu items and context-menu items call the same procedures, so a change in
    ''' behaviour belongs in those procedures rather than in each handler.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        'Agrega una nueva ronda
        pNuevaRonda()
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarRonda()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarRonda()
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarRonda()
    End Sub


    '----------------------------------------------------------------
    'manejo del evento click sobre el menu de opciones
    '----------------------------------------------------------------
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        pNuevaRonda()
    End Sub

    Private Sub tsmEditar_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click
        'edita los datos de la ronda que esta en pantalla
        pEditarRondas()
    End Sub

    Private Sub tsmBorrar_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click
        pBorrarRonda()
    End Sub

    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarRonda()
    End Sub

    Private Sub tsmCancelar_Click(sender As Object, e As EventArgs) Handles tsmCancelar.Click
        pCancelarRonda()

    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub ctsmNuevo_Click(sender As Object, e As EventArgs) Handles ctsmNuevo.Click
        pNuevaRonda()
    End Sub

    Private Sub ctsmEditar_Click(sender As Object, e As EventArgs) Handles ctsmEditar.Click
        pEditarRondas()
    End Sub

    Private Sub ctsmBorrar_Click(sender As Object, e As EventArgs) Handles ctsmBorrar.Click
        pBorrarRonda()
    End Sub

    Private Sub ctsmGrabar_Click(sender As Object, e As EventArgs) Handles ctsmGrabar.Click
        pGrabarRonda()
    End Sub

    Private Sub ctsmCancelar_Click(sender As Object, e As EventArgs) Handles ctsmCancelar.Click
        pCancelarRonda()
    End Sub

    ''' <summary>
    ''' Checking every row makes the next delete take pBorrarRonda's checked-rows path for all of
    ''' them.
    ''' </summary>
    Private Sub ctsmTodos_Click(sender As Object, e As EventArgs) Handles ctsmTodos.Click
        'check en todos
        For i As Integer = 0 To lvRondas.Items.Count - 1
            lvRondas.Items(i).Checked = True
        Next
    End Sub

    Private Sub ctsmNinguno_Click(sender As Object, e As EventArgs) Handles ctsmNinguno.Click
        'quita el check en todos
        For i As Integer = 0 To lvRondas.Items.Count - 1
            lvRondas.Items(i).Checked = False
        Next
    End Sub

    Private Sub btnNinguno_Click(sender As Object, e As EventArgs) Handles btnNinguno.Click
        'quita el check en todos
        For i As Integer = 0 To lvRondas.Items.Count - 1
            lvRondas.Items(i).Checked = False
        Next
    End Sub

    Private Sub btnTodos_Click(sender As Object, e As EventArgs) Handles btnTodos.Click
        'check en todos
        For i As Integer = 0 To lvRondas.Items.Count - 1
            lvRondas.Items(i).Checked = True
        Next
    End Sub

    '----------------------------------------------------------------
    'manejo de la seleccion de elementos en el listview
    '----------------------------------------------------------------

    Private Sub lvRondas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvRondas.SelectedIndexChanged
        ' Cleared first because pMostrarRonda leaves the controls as they are when the loaded id
        ' is not positive.
        pLimpiarRonda()
        pSeleccionarRonda(True)
        ' Selecting a row always returns to browse mode. The controls are reset here, and
        ' operacion is set to tVIEW only after pSeleccionarRonda has replaced oRonda.
        pInhabilitarControles()
        pHabilitarControles()
        'establece operacion
        oRonda.operacion = tVIEW
        pMostrarRonda()
    End Sub

    Private Sub lvRondas_DoubleClick(sender As Object, e As EventArgs) Handles lvRondas.DoubleClick
        ' Redisplays the oRonda already in memory without reading the database again.
        pMostrarRonda()
    End Sub

    Private Sub lblID_Click(sender As Object, e As EventArgs) Handles lblID.Click
        ' Each header label re-sorts by reloading with a different order by clause.
        ' pSeleccionarRonda(False) then finds the same ronda by id, so the panel keeps showing it.
        pCargarRondas("select * from rondas order by idronda", lvRondas)
        pSeleccionarRonda(False)
        pMostrarRonda()
    End Sub

    Private Sub lblDescripcion_Click(sender As Object, e As EventArgs) Handles lblDescripcion.Click
        pCargarRondas("select * from rondas order by ron_descripcion", lvRondas)
        pSeleccionarRonda(False)
        pMostrarRonda()
    End Sub

    Private Sub lblDias_Click(sender As Object, e As EventArgs) Handles lblDias.Click
        pCargarRondas("select * from rondas order by ron_dias", lvRondas)
        pSeleccionarRonda(False)
        pMostrarRonda()
    End Sub

    Private Sub lblComienzo_Click(sender As Object, e As EventArgs) Handles lblComienzo.Click
        pCargarRondas("select * from rondas order by ron_comienzo", lvRondas)
        pSeleccionarRonda(False)
        pMostrarRonda()
    End Sub

 
End Class
