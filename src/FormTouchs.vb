''' <summary>
''' Maintains the touchs table through lvTouchs and the shared oTouch, whose Operacion (tVIEW, tNEW,
''' tEDIT) switches between browsing and editing. Loading, saving, cancelling and deleting each
''' reload the list, pick a row, copy it into oTouch and the text boxes, disable every control, then
''' re-enable what PermisoTouchs allows. The current record is read from the list's own subitems
''' rather than from the database. Saving validates the fields, calls fAltaTouch or fEditarTouch,
''' writes an audit entry and reselects the row by idTouch; deleting goes through fBorrarFilas.
''' </summary>
Public Class FormTouchs

    Private Sub FormTouchs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Browsing mode comes first, because lvTouchs_SelectedIndexChanged reacts only in tVIEW.
        oTouch.Operacion = tVIEW
        pCargarLista()
        pSeleccionarTouch(True)
        pMostrarTouch()
        ' All controls are disabled first, then pHabilitarControles re-enables only those the
        ' permission allows.
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Private Sub pCargarLista()
        pCargarTouchs("select * from touchs order by descripcion", lvTouchs)
        ' The list returned by fInterlinearLista is assigned back to the field.
        lvTouchs = fInterlinearLista(lvTouchs, Color.LightGray)
    End Sub

    ''' <summary>
    ''' With bItmFocused the focused row (or the first) is taken; otherwise the row of oTouch.idTouch.
    ''' </summary>
    Public Sub pSeleccionarTouch(bItmFocused As Boolean)
        ' intPos starts at 0, so with no focused item, or with no row matching idTouch, the first
        ' row is taken. For example, after an add that leaves idTouch at -1, row 0 is shown.
        Dim intPos As Integer = 0
        If lvTouchs.Items.Count = 0 Then
            ' An idTouch of -1 makes pMostrarTouch clear the fields and pEditarTouch do nothing.
            oTouch.idTouch = -1
            Exit Sub
        End If
        If bItmFocused Then
            If lvTouchs.FocusedItem IsNot Nothing Then intPos = lvTouchs.FocusedItem.Index
        Else
            For i As Integer = 0 To lvTouchs.Items.Count - 1
                ' The first column is compared with idTouch. If several rows match, the last one
                ' wins.
                If lvTouchs.Items(i).Text = oTouch.idTouch Then
                    intPos = i
                    lvTouchs.Items(i).Selected = True
                End If
            Next
        End If
        ' Values are taken by subitem position, so pCargarTouchs must keep the description in
        ' column 1 and the touch number in column 2.
        oTouch.idTouch = lvTouchs.Items(intPos).Text
        oTouch.Descripcion = lvTouchs.Items(intPos).SubItems(1).Text
        oTouch.touch = lvTouchs.Items(intPos).SubItems(2).Text
    End Sub

    Public Sub pMostrarTouch()
        ' An idTouch of zero or below means there is no current record.
        If oTouch.idTouch <= 0 Then
            pLimpiarTouch()
            Exit Sub
        End If
        txtID.Text = oTouch.idTouch
        txtDes.Text = oTouch.Descripcion
        txtTouch.Text = oTouch.touch
    End Sub

    Public Sub pLimpiarTouch()
        txtID.Text = ""
        txtDes.Text = ""
        txtTouch.Text = ""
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

    ''' <summary>Only a PermisoTouchs of 0 enables the changes.</summary>
    Public Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoTouchs = 0 Then
            btnNuevo.Enabled = True
            btnEditar.Enabled = True
            btnBorrar.Enabled = True
        End If
        ' The list receives the focus whatever the permission is.
        lvTouchs.Select()
    End Sub

    Private Sub pHabilitarControlesEdicion()
        ' Without the permission, the data panel, Grabar and Cancelar stay disabled after
        ' pInhabilitarControles.
        If oUsuarioLogueado.PermisoTouchs = 0 Then
            PanelDatos.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
        End If
    End Sub

    Public Sub pNuevoTouch()
        oTouch.Operacion = tNEW
        ' Only the id is reset; Descripcion and touch keep the old values until the save
        ' overwrites them. fAltaTouch must set the new idTouch for the save to reselect the new
        ' row.
        oTouch.idTouch = -1
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        pLimpiarTouch()
        txtDes.Select()
    End Sub

    Public Sub pEditarTouch()
        ' Editing does nothing when no record is loaded.
        If oTouch.idTouch <= 0 Then Exit Sub
        oTouch.Operacion = tEDIT
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        txtDes.Select()
    End Sub

    Public Sub pCancelarTouch()
        pInhabilitarControles()
        pHabilitarControles()
        ' The row is read again from the list, discarding typed changes. The mode returns to tVIEW
        ' only afterwards.
        pSeleccionarTouch(True)
        pMostrarTouch()
        oTouch.Operacion = tVIEW
    End Sub

    Private Sub pGrabarTouch()
        Dim iResultado As Integer
        Dim oAudi As New cAuditoria
        oAudi.Usuario = oUsuarioLogueado.id
        oAudi.Fecha = Now
        oAudi.Funcion = "Puntos de control"
        ' The before image is taken before the fields are overwritten; an add clears it again.
        oAudi.Antes = "id: " & oTouch.idTouch & "; Des: " & oTouch.Descripcion & "; Touch: " & oTouch.touch

        If Trim(txtDes.Text) = "" Then
            MessageBox.Show("Debe escribir la descripcion del punto de control.")
            txtDes.Select()
            Exit Sub
        End If
        ' The touch number is only checked for text and stored trimmed, as text; no numeric check
        ' is made.
        If Trim(txtTouch.Text) = "" Then
            MessageBox.Show("Debe ingresar el numero de touch.")
            txtTouch.Select()
            Exit Sub
        End If
        ' oTouch takes the typed values before the database call, so if the call fails the object
        ' in memory still holds them.
        oTouch.Descripcion = Trim(txtDes.Text)
        oTouch.touch = Trim(txtTouch.Text)

        If oTouch.Operacion = tNEW Then
            oAudi.Operacion = msgNEW
            oAudi.Antes = ""
            iResultado = fAltaTouch(oCNX, oTouch)
        ElseIf oTouch.Operacion = tEDIT Then
            oAudi.Operacion = msgEDIT
            iResultado = fEditarTouch(oCNX, oTouch)
        Else
            ' In any other mode nothing is saved.
            Exit Sub
        End If
        ' eDES means a duplicate description. Any other non-zero result also stops here, keeping
        ' the form in edit mode with the typed data.
        If iResultado = eDES Then
            MessageBox.Show("Ya existe un punto de control con esa descripcion.", "Puntos de control", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If iResultado <> 0 Then Exit Sub

        oAudi.Despues = "id: " & oTouch.idTouch & "; Des: " & oTouch.Descripcion & "; Touch: " & oTouch.touch
        fGrabarAuditoria(oAudi, oCNX, "pGrabarTouch")
        pCargarLista()
        ' The row is found again by idTouch after the reload. Operacion is still tNEW or tEDIT
        ' during this, so selection events are ignored until it is reset.
        pSeleccionarTouch(False)
        pMostrarTouch()
        oTouch.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    ''' <summary>Deletes the checked rows, or the one shown when none is checked.</summary>
    Public Sub pBorrarTouch()
        Dim j As Integer
        Dim aFilas As New List(Of ListViewItem)
        ' Checked rows take precedence over the record on screen.
        If lvTouchs.CheckedItems.Count > 0 Then
            If MessageBox.Show("Realmente desea eliminar los " & lvTouchs.CheckedItems.Count & " puntos de control marcados?", "Baja de puntos de control", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            aFilas.AddRange(lvTouchs.CheckedItems.Cast(Of ListViewItem))
        ElseIf oTouch.idTouch > 0 Then
            If MessageBox.Show("Realmente desea borrar el punto de control " & oTouch.Descripcion, "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.Cancel Then Exit Sub
            aFilas.AddRange(lvTouchs.Items.Cast(Of ListViewItem).Where(Function(i) i.Text = oTouch.idTouch))
        End If
        ' fBorrarFilas is called even when aFilas is empty, and only a positive count refreshes
        ' the form.
        j = fBorrarFilas(aFilas, "touchs", "idtouch", "Puntos de control")
        If j > 0 Then
            MessageBox.Show("Se han eliminado " & j & " puntos de control.", "Baja de puntos de control", MessageBoxButtons.OK, MessageBoxIcon.Information)
            pCargarLista()
            ' The focused row may have been deleted; with no focused item, the first row is taken.
            pSeleccionarTouch(True)
            pMostrarTouch()
            pInhabilitarControles()
            pHabilitarControles()
        End If
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevoTouch()
    End Sub
    ''' <summary>
    ''' A double-click on the list also starts editing.
    ''' </summary>
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click, lvTouchs.DoubleClick
        pEditarTouch()
    End Sub
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarTouch()
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarTouch()
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarTouch()
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub lvTouchs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvTouchs.SelectedIndexChanged
        ' Selection changes are ignored while adding or editing, so the text boxes are not
        ' overwritten.
        If oTouch.Operacion <> tVIEW Then Exit Sub
        pSeleccionarTouch(True)
        pMostrarTouch()
    End Sub
End Class
