' Lists the rows of the serenos table in lvSerenos, shows the chosen row in text boxes, and adds,
' edits and deletes rows over the connection oCNX, writing a cAuditoria record for each change.
' The current record is held in oSereno, whose operacion field (tNEW, tEDIT or tVIEW) decides what
' saving does and whether cancelling reloads. Each action first turns every control off with
' pInhabilitarControles, then turns on either the browse set (pHabilitarControles) or the edit set
' (pHabilitarControlesEdicion). After a successful save or delete the list is reloaded, a row is
' reselected by idSereno, and that row is shown. Clicking a column label reloads the list in a
' different order.
Imports System.Data.OleDb

Public Class FormSerenos

    Private Sub FormSerenos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the list ordered by name, passes it through fInterlinearLista and keeps the list
        ' that comes back; only when rows came back is the focused row loaded into oSereno and
        ' shown.
        pCargarSerenos("select * from serenos order by ser_apynom", lvSerenos)
        lvSerenos = fInterlinearLista(lvSerenos, Color.LightGray)
        If lvSerenos.Items.Count > 0 Then
            pSeleccionarSereno(True)
            pMostrarSereno()
        Else
            oTouch.idTouch = -1
        End If
        ' Disabling everything first matters because pHabilitarControles never touches the panel
        ' or the Grabar and Cancelar buttons, so they stay off in browse mode.
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevoSereno()
    End Sub
    ''' <summary>
    ''' Marks oSereno as new with idSereno -1 and opens the edit set on empty fields, so that
    ''' pGrabarSereno takes the tNEW branch and calls fAltaSereno.
    ''' </summary>
    Public Sub pNuevoSereno()
        oSereno.operacion = tNEW
        oSereno.idSereno = -1
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        pLimpiarSereno()
    End Sub
    Public Sub pLimpiarSereno()
        txtID.Text = ""
        txtApynom.Text = ""
        txtDoc.Text = ""
        txtTel.Text = ""
        txtDir.Text = ""
        txtObs.Text = ""
    End Sub
    ''' <summary>
    ''' Picks a row and reloads oSereno from the database with fBuscarSereno. With bItmFocused True
    ''' the focused row is used. With False, each row whose first column equals oSereno.idSereno is
    ''' selected and the last match wins. With no match, intPos stays 0 and the first row is used.
    ''' </summary>
    Public Sub pSeleccionarSereno(bItmFocused As Boolean)
        Dim intPos As Integer
        intPos = 0
        If lvSerenos.Items.Count > 0 Then
            Try
                If bItmFocused = True Then
                    ' If no row has focus, FocusedItem is Nothing; the exception is caught below
                    ' and intPos stays 0, so the first row is loaded.
                    intPos = lvSerenos.FocusedItem.Index
                Else
                    Dim i As Integer
                    For i = 0 To lvSerenos.Items.Count - 1
                        If lvSerenos.Items(i).Text = oSereno.idSereno Then
                            intPos = lvSerenos.Items(i).Index
                            lvSerenos.Items(i).Selected = True
                        End If
                    Next i
                End If
            Catch ex As NullReferenceException
            End Try
            ' The first column of a row holds the id that fBuscarSereno is given.
            oSereno.idSereno = lvSerenos.Items(intPos).Text
            oSereno = fBuscarSereno(oSereno.idSereno, oCNX)
        End If
    End Sub
    ''' <summary>
    ''' Only overwrites the text boxes, so callers that need the old values gone call pLimpiarSereno
    ''' first.
    ''' </summary>
    Public Sub pMostrarSereno()
        txtID.Text = oSereno.idSereno
        txtApynom.Text = oSereno.Apynom
        txtDoc.Text = oSereno.Documento
        txtDir.Text = oSereno.direccion
        txtTel.Text = oSereno.telefono
        txtObs.Text = oSereno.observacion
    End Sub
    Public Sub pInhabilitarControles()
        ' txtID is only ever disabled in this form, so the ID box stays read-only.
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
        ' The edit set is turned on only when permisoSereno is 0. With any other value every
        ' control stays off after pInhabilitarControles, so nothing can be saved.
        If oUsuarioLogueado.permisoSereno = 0 Then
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
        ' Same permission rule as the edit set. The list is focused afterwards whatever the
        ' permission.
        If oUsuarioLogueado.permisoSereno = 0 Then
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
        lvSerenos.Select()
    End Sub
    Public Sub pEditarSereno()
        ' Operation codes: tNEW is new, tEDIT is edit, tVIEW is none. idSereno is left as is, so the
        ' save updates the selected record.
        oSereno.operacion = tEDIT
        ' Unlike pNuevoSereno, the fields are not cleared, so the user edits the values already
        ' shown.
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oSereno.Cambio = False
    End Sub
    Public Sub pCancelarSereno()
        pInhabilitarControles()
        pHabilitarControles()
        lvSerenos.Select()
        ' A new entry cleared the fields and an edit changed them, so the focused row is reloaded
        ' and shown again.
        If oSereno.operacion > tVIEW Then
            pSeleccionarSereno(True)
            pMostrarSereno()
        End If
        ' Reset only after the comparison above, which needs the operation that was in progress.
        oSereno.operacion = tVIEW
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        pNuevoSereno()
    End Sub
    Private Sub ctsmNuevo_Click(sender As Object, e As EventArgs) Handles ctsmNuevo.Click
        pNuevoSereno()
    End Sub
    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarSereno()
    End Sub
    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarSereno()
    End Sub

    Private Sub ctsmGrabar_Click(sender As Object, e As EventArgs) Handles ctsmGrabar.Click
        pGrabarSereno()
    End Sub
    ''' <summary>
    ''' Saves the text boxes into oSereno and, when that works, writes an audit record and refreshes
    ''' the list. The audit Antes text is a snapshot of oSereno taken before the fields are copied
    ''' in, and Despues is taken after.
    ''' </summary>
    Private Sub pGrabarSereno()
        Dim intResultado As Integer
        Dim cmd As New OleDbCommand
        Dim oAudi As New cAuditoria
        oAudi.Usuario = oUsuarioLogueado.id
        oAudi.Fecha = Now
        oAudi.Funcion = "Serenos"
        oAudi.Antes = "id: " & oSereno.idSereno & "; Apynom: " & oSereno.Apynom & "; Doc: " & oSereno.Documento & _
            "; Tel: " & oSereno.telefono & "; Dir: " & oSereno.direccion & "; Obs: " & oSereno.observacion

        ' Trim runs before Mid, so a name of 45 characters with surrounding spaces is stored as
        ' its first 40 non-blank-led characters; the document is cut to 15 the same way.
        oSereno.Apynom = Mid(Trim(txtApynom.Text), 1, 40)
        oSereno.Documento = Mid(Trim(txtDoc.Text), 1, 15)
        oSereno.telefono = Trim(txtTel.Text)
        oSereno.direccion = Trim(txtDir.Text)
        oSereno.observacion = Trim(txtObs.Text)

        oAudi.Despues = "id: " & oSereno.idSereno & "; Apynom: " & oSereno.Apynom & "; Doc: " & oSereno.Documento & _
            "; Tel: " & oSereno.telefono & "; Dir: " & oSereno.direccion & "; Obs: " & oSereno.observacion

        ' An empty or blank name or document shows a message and leaves before any database call,
        ' so the form stays in edit mode.
        If Not Trim(txtApynom.Text).Length > 0 Then
            MessageBox.Show("Debe escribir el nombre de la persona.")
            txtApynom.Select()
            Exit Sub
        End If
        ' These two lines cut the text box contents themselves, untrimmed, to the same 40 and 15
        ' limits.
        If txtApynom.Text.Length > 40 Then txtApynom.Text = Mid(txtApynom.Text, 1, 40)
        If Not Trim(txtDoc.Text).Length > 0 Then
            MessageBox.Show("Debe ingresar el numero de documento.")
            txtDoc.Select()
            Exit Sub
        End If
        If txtDoc.Text.Length > 15 Then txtDoc.Text = Mid(txtDoc.Text, 1, 15)

        If oSereno.operacion = tNEW Then
            oAudi.Operacion = "Alta"
            ' A new row has no prior state, so the snapshot taken above is discarded.
            oAudi.Antes = ""
            intResultado = fAltaSereno(oCNX, oSereno)
            ' 0 means success; eDESCONOCIDO is the only failure code given a message here.
            If intResultado = 0 Then
            ElseIf intResultado = eDESCONOCIDO Then
                MessageBox.Show("error desconocido")
            End If
        ElseIf oSereno.operacion = tEDIT Then
            ' An edit keeps the Antes snapshot, so the audit shows the old and new values.
            oAudi.Operacion = "Edicion"

            intResultado = fEditarSereno(oCNX, oSereno)
            If intResultado = 0 Then
            ElseIf intResultado = eDESCONOCIDO Then
                MessageBox.Show("El sereno no se pudo actualizar debido a un problema desconocido.", "Edicion de touch.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' If operacion is neither tNEW nor tEDIT, intResultado keeps its default of 0, so the audit
        ' and reload below still run.
        If intResultado = 0 Then
            ' The connection is opened here if it is closed. Any exception while writing the audit
            ' sets intResultado to eDESCONOCIDO, which skips the reload below and leaves the form
            ' in edit mode.
            cmd.Connection = oCNX
            Try
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                fGrabarAuditoria(oAudi, oCNX, "pGrabarSereno")
            Catch ex As Exception
                MessageBox.Show(ex.Message & " cmd: " & cmd.CommandText, "Rutina pGrabarSereno", MessageBoxButtons.OK, MessageBoxIcon.Error)
                intResultado = eDESCONOCIDO
            End Try
        End If
        If intResultado = 0 Then
            ' After the reload, pSeleccionarSereno(False) looks for the row that matches
            ' oSereno.idSereno and falls back to the first row if none matches.
            pCargarSerenos("select * from serenos order by ser_apynom", lvSerenos)
            lvSerenos = fInterlinearLista(lvSerenos, Color.LightGray)
            pSeleccionarSereno(False)
            pMostrarSereno()
            pInhabilitarControles()
            pHabilitarControles()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a row drops any edit in progress: the fields are cleared, the focused row is
    ''' reloaded, and the browse controls and tVIEW are restored.
    ''' </summary>
    Private Sub lvSerenos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvSerenos.SelectedIndexChanged
        pLimpiarSereno()
        pSeleccionarSereno(True)
        pInhabilitarControles()
        pHabilitarControles()
        oSereno.operacion = tVIEW
        pMostrarSereno()
    End Sub

    Private Sub tsmEditar_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click
        pEditarSereno()
    End Sub

    Private Sub lvSerenos_DoubleClick(sender As Object, e As EventArgs) Handles lvSerenos.DoubleClick
        ' A double-click edits whatever oSereno currently holds, which is the row that was last
        ' selected.
        pEditarSereno()
    End Sub
    Private Sub ctsmEditar_Click(sender As Object, e As EventArgs) Handles ctsmEditar.Click
        pEditarSereno()
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarSereno()
    End Sub
    Private Sub tsmCancelar_Click(sender As Object, e As EventArgs) Handles tsmCancelar.Click
        pCancelarSereno()
    End Sub
    Private Sub ctsmCancelar_Click(sender As Object, e As EventArgs) Handles ctsmCancelar.Click
        pCancelarSereno()
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarSereno()
    End Sub
    ''' <summary>
    ''' Deletes either every checked row, after one Yes/No prompt, or, when none is checked, the
    ''' current oSereno, after an OK/Cancel prompt. j counts the rows that were deleted and decides
    ''' both the closing message and whether the list is reloaded.
    ''' </summary>
    Public Sub pBorrarSereno()
        Dim cmd As New OleDbCommand
        Dim i, j As Integer
        Dim oAudi As New cAuditoria
        oAudi.Usuario = oUsuarioLogueado.id
        oAudi.Fecha = Now
        oAudi.Funcion = "Serenos"
        oAudi.Operacion = "Baja"
        oAudi.Antes = "id: " & oSereno.idSereno & ", ApyNom: " & oSereno.Apynom & "Doc: " & oSereno.Documento & _
            ", Tel: " & oSereno.telefono & "Dir: " & oSereno.direccion & ", Obs: " & oSereno.observacion
        ' A failure to open the connection ends the routine before any prompt is shown.
        Try
            cmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
        Catch Excep As OleDbException
            MessageBox.Show("Error = " & Excep.Message, "Rutina Borrar Serenos", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        j = 0
        If lvSerenos.CheckedItems.Count > 0 Then
            If MessageBox.Show("Hay mas de un Sereno seleccionado. Realmente desdea eliminarlas a todos?", _
                               "Baja de Serenos", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
                               Windows.Forms.DialogResult.No Then Exit Sub
            ' The upper bound is evaluated once, when the loop starts. Each successful delete
            ' removes its row, and a failed one unchecks it, moving the next checked row to index
            ' 0, which is why index 0 is always read.
            For i = 0 To lvSerenos.CheckedItems.Count - 1
                ' Column 0 holds the id and column 1 the name, and both are copied into oSereno
                ' for the delete and the audit.
                oSereno.idSereno = lvSerenos.CheckedItems(0).Text
                oSereno.Apynom = lvSerenos.CheckedItems(0).SubItems(1).Text
                Try
                    cmd.CommandText = "delete from serenos where idsereno  = " & oSereno.idSereno
                    cmd.ExecuteNonQuery()
                    ' In the checked-rows path, Antes is rebuilt for each row with just the id and
                    ' name, and the audit is written only after that row's delete has run.
                    oAudi.Antes = "id: " & oSereno.idSereno & ", ApyNom: " & oSereno.Apynom
                    fGrabarAuditoria(oAudi, oCNX, "pBorrarSereno")
                    lvSerenos.CheckedItems(0).Remove()
                    j = j + 1
                Catch Excep As OleDbException
                    MessageBox.Show("Error = " & Excep.Message, "Rutina Borrar Serenos", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    lvSerenos.CheckedItems(0).Checked = False
                End Try
            Next
        ElseIf MessageBox.Show("Realmente desea borrar al Sereno  " & oSereno.Apynom, _
                               "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) _
                               = Windows.Forms.DialogResult.OK Then
            Try
                cmd.CommandText = "delete from serenos where idsereno  = " & oSereno.idSereno
                cmd.ExecuteNonQuery()
                j = j + 1
                fGrabarAuditoria(oAudi, oCNX, "pBorrarSerenos")

            Catch Excep As OleDbException
                MessageBox.Show("Error = " & Excep.Message & " - CMD: " & cmd.CommandText, "Rutina Borrar Touchs", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Example: with three rows checked and one failing, j is 2 and the plural message reports
        ' 2.
        If j > 0 Then
            If j > 1 Then
                MessageBox.Show("Se han eliminado " & j & " serenos.", "Baja de serenos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente el sereno", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            oTouch.Operacion = tVIEW
            pCargarSerenos("select * from serenos order by ser_apynom", lvSerenos)
            ' oSereno.idSereno holds the last id processed. If that row was deleted, nothing
            ' matches and the first row is loaded; if its delete failed, that row is still there
            ' and gets selected.
            pSeleccionarSereno(False)
            ' With an empty list, pSeleccionarSereno loads nothing, so the fields are cleared
            ' rather than showing the deleted record.
            If lvSerenos.Items.Count > 0 Then pMostrarSereno() Else pLimpiarSereno()
            pInhabilitarControles()
            pHabilitarControles()
        End If

    End Sub

    Private Sub ctsmBorrar_Click(sender As Object, e As EventArgs) Handles ctsmBorrar.Click
        pBorrarSereno()
    End Sub

    Private Sub tsmBorrar_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click
        pBorrarSereno()
    End Sub

    Private Sub txtDoc_TextChanged(sender As Object, e As EventArgs) Handles txtDoc.TextChanged

    End Sub

    ''' <summary>
    ''' Checks every row, which sends the next delete down the checked-rows path.
    ''' </summary>
    Private Sub btnTodos_Click(sender As Object, e As EventArgs) Handles btnTodos.Click
        Dim i As Integer
        For i = 0 To lvSerenos.Items.Count - 1
            lvSerenos.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every row, so the next delete removes only the current record.
    ''' </summary>
    Private Sub btnNinguno_Click(sender As Object, e As EventArgs) Handles btnNinguno.Click
        Dim i As Integer
        For i = 0 To lvSerenos.Items.Count - 1
            lvSerenos.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Context-menu copy of btnTodos.
    ''' </summary>
    Private Sub ctsmTodos_Click(sender As Object, e As EventArgs) Handles ctsmTodos.Click
        Dim i As Integer
        For i = 0 To lvSerenos.Items.Count - 1
            lvSerenos.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Context-menu copy of btnNinguno.
    ''' </summary>
    Private Sub ctsmNinguno_Click(sender As Object, e As EventArgs) Handles ctsmNinguno.Click
        Dim i As Integer
        For i = 0 To lvSerenos.Items.Count - 1
            lvSerenos.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Reloads the list ordered by document and then follows the same steps as the form load.
    ''' </summary>
    Private Sub lblDocumento_Click(sender As Object, e As EventArgs) Handles lblDocumento.Click
        pCargarSerenos("select * from serenos order by ser_documento", lvSerenos)
        lvSerenos = fInterlinearLista(lvSerenos, Color.LightGray)
        If lvSerenos.Items.Count > 0 Then
            pSeleccionarSereno(True)
            pMostrarSereno()
        Else
            oTouch.idTouch = -1
        End If
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    ''' <summary>
    ''' Restores the default order by name, as on load.
    ''' </summary>
    Private Sub lblApynom_Click(sender As Object, e As EventArgs) Handles lblApynom.Click
        pCargarSerenos("select * from serenos order by ser_apynom", lvSerenos)
        lvSerenos = fInterlinearLista(lvSerenos, Color.LightGray)
        If lvSerenos.Items.Count > 0 Then
            pSeleccionarSereno(True)
            pMostrarSereno()
        Else
            oTouch.idTouch = -1
        End If
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    ''' <summary>
    ''' Reloads the list ordered by id and then follows the same steps as the form load.
    ''' </summary>
    Private Sub lblID_Click(sender As Object, e As EventArgs) Handles lblID.Click
        pCargarSerenos("select * from serenos order by idsereno", lvSerenos)
        lvSerenos = fInterlinearLista(lvSerenos, Color.LightGray)
        If lvSerenos.Items.Count > 0 Then
            pSeleccionarSereno(True)
            pMostrarSereno()
        Else
            oTouch.idTouch = -1
        End If
        pInhabilitarControles()
        pHabilitarControles()
    End Sub
End Class
