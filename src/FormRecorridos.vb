''' <summary>
''' Maintains the recorridos table through lvRecorridos and the shared oRecorrido, whose operacion
''' field sets the mode: "N" for browsing, "A" for adding, "M" for editing. Loading, saving,
''' cancelling and deleting all run the same sequence: reload the list, pick a row, fetch that
''' record with fBuscarRecorrido, show it, disable every control, then re-enable what
''' permisoRecorridos allows. Saving validates the fields, calls fAltaRecorrido or fEditarRecorrido,
''' writes an audit entry and reselects the row by ID; deleting goes through fBorrarFilas.
''' </summary>
Public Class FormRecorridos

    Private Sub FormRecorridos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Browsing mode must be set first, because lvRecorridos_SelectedIndexChanged reacts only
        ' in "N".
        oRecorrido.operacion = "N"
        pCargarLista()
        pSeleccionarRecorrido(True)
        pMostrarRecorrido()
        ' Everything is disabled first and then only the buttons the permission allows are turned
        ' back on.
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Private Sub pCargarLista()
        pCargarRecorridos("select * from recorridos order by rec_descripcion", lvRecorridos)
        ' The list returned by fInterlinearLista is assigned back to the field.
        lvRecorridos = fInterlinearLista(lvRecorridos, Color.LightGray)
    End Sub

    ''' <summary>
    ''' With bItmFocused the focused row (or the first) is read from the database; otherwise the
    ''' row of oRecorrido.ID.
    ''' </summary>
    Public Sub pSeleccionarRecorrido(bItmFocused As Boolean)
        ' intPos starts at 0, so with no focused item, or with no row matching the ID, the first
        ' row is loaded. For example, if ID 7 is not listed, row 0 is read but no row is marked
        ' selected.
        Dim intPos As Integer = 0
        If lvRecorridos.Items.Count = 0 Then
            ' An ID of -1 makes pMostrarRecorrido clear the fields and pEditarRecorrido do
            ' nothing.
            oRecorrido.ID = -1
            Exit Sub
        End If
        If bItmFocused Then
            If lvRecorridos.FocusedItem IsNot Nothing Then intPos = lvRecorridos.FocusedItem.Index
        Else
            For i As Integer = 0 To lvRecorridos.Items.Count - 1
                ' The first column is compared with the ID. If several rows match, the last one
                ' wins.
                If lvRecorridos.Items(i).Text = oRecorrido.ID Then
                    intPos = i
                    lvRecorridos.Items(i).Selected = True
                End If
            Next
        End If
        ' fBuscarRecorrido replaces oRecorrido with the fetched record, so the current mode is
        ' saved and restored around the call; otherwise an add or edit in progress would lose its
        ' "A" or "M".
        Dim sOperacion As String = oRecorrido.operacion
        oRecorrido = fBuscarRecorrido(lvRecorridos.Items(intPos).Text, oCNX)
        oRecorrido.operacion = sOperacion
    End Sub

    Public Sub pMostrarRecorrido()
        ' An ID of zero or below means there is no current record, so the fields are emptied
        ' instead.
        If oRecorrido.ID <= 0 Then
            pLimpiarRecorrido()
            Exit Sub
        End If
        txtID.Text = oRecorrido.ID
        txtDes.Text = oRecorrido.Descripcion
        txtTiempo.Text = oRecorrido.Tiempo
    End Sub

    Public Sub pLimpiarRecorrido()
        txtID.Text = ""
        txtDes.Text = ""
        txtTiempo.Text = ""
    End Sub

    Public Sub pInhabilitarControles()
        txtID.Enabled = False
        PanelDatos.Enabled = False
        btnNuevo.Enabled = False
        btnEditar.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnBorrar.Enabled = False
    End Sub

    ''' <summary>Only a permisoRecorridos of 0 enables the changes.</summary>
    Public Sub pHabilitarControles()
        If oUsuarioLogueado.permisoRecorridos = 0 Then
            btnNuevo.Enabled = True
            btnEditar.Enabled = True
            btnBorrar.Enabled = True
        End If
        ' The list receives the focus whatever the permission is.
        lvRecorridos.Select()
    End Sub

    ''' <summary>
    ''' Without the permission, the data panel, Grabar and Cancelar stay disabled after
    ''' pInhabilitarControles.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.permisoRecorridos = 0 Then
            PanelDatos.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
        End If
    End Sub

    Public Sub pNuevoRecorrido()
        ' Inicializar resets the record. fAltaRecorrido must leave the new ID in oRecorrido for
        ' the save to reselect the new row; otherwise the first row is shown.
        oRecorrido.Inicializar()
        oRecorrido.operacion = "A"
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        pLimpiarRecorrido()
        txtDes.Select()
    End Sub

    Public Sub pEditarRecorrido()
        ' Editing does nothing when no record is loaded.
        If oRecorrido.ID <= 0 Then Exit Sub
        oRecorrido.operacion = "M"
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        txtDes.Select()
    End Sub

    Public Sub pCancelarRecorrido()
        ' The mode goes back to "N" before the row is fetched again, so the typed changes are
        ' discarded and the stored values return.
        oRecorrido.operacion = "N"
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarRecorrido(True)
        pMostrarRecorrido()
    End Sub

    Private Sub pGrabarRecorrido()
        Dim iResultado As Integer
        Dim oAudi As New cAuditoria
        oAudi.Usuario = oUsuarioLogueado.id
        oAudi.Fecha = Now
        oAudi.Funcion = "Recorridos"
        ' The before image is taken before the fields are overwritten; an add clears it again.
        oAudi.Antes = "id: " & oRecorrido.ID & "; Des: " & oRecorrido.Descripcion & "; Tiempo: " & oRecorrido.Tiempo

        If Trim(txtDes.Text) = "" Then
            MessageBox.Show("Debe escribir la descripcion del recorrido.")
            txtDes.Select()
            Exit Sub
        End If
        ' IsNumeric accepts decimals, and CInt then rounds halves to even, so "12.5" is stored as
        ' 12. A value beyond the Integer range makes CInt throw.
        If Not IsNumeric(txtTiempo.Text) Then
            MessageBox.Show("Debe ingresar el tiempo del recorrido en minutos.")
            txtTiempo.Select()
            Exit Sub
        End If
        ' oRecorrido takes the typed values before the database call, so if the call fails the
        ' object in memory still holds them.
        oRecorrido.Descripcion = Trim(txtDes.Text)
        oRecorrido.Tiempo = CInt(txtTiempo.Text)

        If oRecorrido.operacion = "A" Then
            oAudi.Operacion = msgNEW
            oAudi.Antes = ""
            iResultado = fAltaRecorrido(oCNX, oRecorrido)
        ElseIf oRecorrido.operacion = "M" Then
            oAudi.Operacion = msgEDIT
            iResultado = fEditarRecorrido(oCNX, oRecorrido)
        Else
            ' In any other mode nothing is saved.
            Exit Sub
        End If
        ' -2 means a duplicate description. Any other non-zero result also stops here, leaving the
        ' form in edit mode with the typed data so the user can retry or cancel.
        If iResultado = -2 Then
            MessageBox.Show("Ya existe un recorrido con esa descripcion.", "Recorridos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If iResultado <> 0 Then Exit Sub

        oAudi.Despues = "id: " & oRecorrido.ID & "; Des: " & oRecorrido.Descripcion & "; Tiempo: " & oRecorrido.Tiempo
        fGrabarAuditoria(oAudi, oCNX, "pGrabarRecorrido")
        pCargarLista()
        ' The row is found again by ID after the reload. Because operacion still holds "A" or "M"
        ' here, selection events raised meanwhile are ignored, and only after this is the mode
        ' reset.
        pSeleccionarRecorrido(False)
        pMostrarRecorrido()
        oRecorrido.operacion = "N"
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    ''' <summary>Deletes the checked rows, or the one shown when none is checked.</summary>
    Public Sub pBorrarRecorrido()
        Dim j As Integer
        Dim aFilas As New List(Of ListViewItem)
        ' Checked rows take precedence over the record on screen.
        If lvRecorridos.CheckedItems.Count > 0 Then
            If MessageBox.Show("Realmente desea eliminar los " & lvRecorridos.CheckedItems.Count & " recorridos marcados?", "Baja de recorridos", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            aFilas.AddRange(lvRecorridos.CheckedItems.Cast(Of ListViewItem))
        ElseIf oRecorrido.ID > 0 Then
            If MessageBox.Show("Realmente desea borrar el recorrido " & oRecorrido.Descripcion, "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.Cancel Then Exit Sub
            aFilas.AddRange(lvRecorridos.Items.Cast(Of ListViewItem).Where(Function(i) i.Text = oRecorrido.ID))
        End If
        ' fBorrarFilas is called even when aFilas is empty, and only a positive count refreshes
        ' the form.
        j = fBorrarFilas(aFilas, "recorridos", "idrecorrido", "Recorridos")
        If j > 0 Then
            MessageBox.Show("Se han eliminado " & j & " recorridos.", "Baja de recorridos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            pCargarLista()
            ' The focused row may have been deleted; with no focused item, the first row is
            ' loaded.
            pSeleccionarRecorrido(True)
            pMostrarRecorrido()
            pInhabilitarControles()
            pHabilitarControles()
        End If
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevoRecorrido()
    End Sub
    ''' <summary>
    ''' A double-click on the list also starts editing.
    ''' </summary>
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click, lvRecorridos.DoubleClick
        pEditarRecorrido()
    End Sub
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarRecorrido()
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarRecorrido()
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarRecorrido()
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub lvRecorridos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvRecorridos.SelectedIndexChanged
        ' Selection changes are ignored while adding or editing, so the text boxes are not
        ' overwritten.
        If oRecorrido.operacion <> "N" Then Exit Sub
        pSeleccionarRecorrido(True)
        pMostrarRecorrido()
    End Sub
End Class
