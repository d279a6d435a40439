''' <summary>
''' Tests device maintenance in frmRegistradores, opened through the main menu. Alta fills in a new
''' device, saves it and waits, and Lista reads the description column. The tests check the list
''' order and duplicate refusal, check that new devices also appear in the communication panel, and
''' cover editing, deleting with records, batch deletion where one row fails, and search with
''' sorting.
''' </summary>
Public Class EquiposTests

    Private Shared Function Equipos(f As FormPrincipal) As frmRegistradores
        Menu(f, f.btnRelojes)
        Return Rugby.My.MyProject.Forms.frmRegistradores
    End Function

    Private Shared Sub Alta(r As frmRegistradores, sDescripcion As String, sNumero As String, sModelo As String)
        r.btnNuevo.PerformClick()
        r.txtDescripcion.Text = sDescripcion
        r.txtNumero.Text = sNumero
        r.cbModelo.Text = sModelo
        r.btnGrabar.PerformClick()
        Esperar()
    End Sub

    Private Shared Function Lista(r As frmRegistradores) As String
        ' SubItems(1) holds the description, and the list is sorted by it.
        Return String.Join(",", r.lvRegistradores.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Function

    <Fact>
    Public Sub NewDevicesAreListedHereAndInCommunicationAndADuplicateDescriptionIsRefused()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim r = Equipos(f)
                 Alta(r, "Porteria", "5", "Rugby USB")
                 Alta(r, "Garita", "7", "Rugby COM")
                 ' The second "Porteria" is refused, so the list keeps just two devices, in
                 ' description order.
                 Alta(r, "Porteria", "9", "Rugby USB")
                 Assert.Equal("Garita,Porteria", Lista(r))
                 ' The communication panel gets one control per device, in the same order as the
                 ' list.
                 Assert.Equal({"Garita", "Porteria"}, f.panelRelojes.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray())
             End Sub)
        ' Index 2 is the third message: the two successful saves each showed one message before
        ' the refusal.
        Assert.Equal("No se puede realizar el alta por que la descripcion ya existe", Mensajes(2))
        Assert.Equal("1", Valor("select modelo from relojes where descripcion = 'Garita'"))
        ' The refused save is not audited, so the count is two.
        Assert.Equal(2L, Valor("select count(*) from auditoria where aud_funcion = 'Equipos' and aud_operacion = 'Alta'"))
    End Sub

    <Fact>
    Public Sub EditsAndDeletesTheShownDeviceWithItsRecords()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim r = Equipos(f)
                 Alta(r, "Porteria", "5", "Rugby USB")
                 Alta(r, "Garita", "7", "Rugby COM")
                 ' Each device gets one record, so deleting a device shows whether its records go
                 ' with it.
                 Valor("insert into fichadas (idreloj, touch) select idreloj, '1A2B' from relojes")
                 ' With the list sorted by description, index 1 is "Porteria" and index 0 is
                 ' "Garita".
                 Elegir(r.lvRegistradores, 1)
                 r.tsmEditar.PerformClick()
                 r.txtNumero.Text = "8"
                 r.btnGrabar.PerformClick()
                 Esperar()
                 Elegir(r.lvRegistradores, 0)
                 Assert.Equal("Garita", r.txtDescripcion.Text)
                 ' Delete acts on the device shown in the form, which is "Garita", and no
                 ' confirmation is queued for it.
                 r.btnBorrar.PerformClick()
                 Esperar()
                 Assert.Equal("Porteria", Lista(r))
             End Sub)
        Assert.Equal("Se han actualizado los datos del registrador", Mensajes(2))
        Assert.Equal("Se ha borrado correctamente el equipo", Mensajes.Last())
        Assert.Equal(8, Valor("select numero from relojes where descripcion = 'Porteria'"))
        ' Garita's record was deleted with it, so only Porteria's remains.
        Assert.Equal(1L, Valor("select count(*) from fichadas"))
        ' The Baja audit stores the deleted device in aud_antes, starting with "Id: ".
        Assert.Equal("Id: ", Left(CStr(Valor("select aud_antes from auditoria where aud_operacion = 'Baja'")), 4))
    End Sub

    <Fact>
    Public Sub ACheckedDeviceThatCannotBeDeletedIsSkippedAndTheCommandsComeBack()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim r = Equipos(f)
                 Alta(r, "Porteria", "5", "Rugby USB")
                 Alta(r, "Garita", "7", "Rugby COM")
                 Alta(r, "Deposito", "9", "Rugby USB")
                 ' After this, the server refuses to delete "Deposito" and reports P0001 with the
                 ' text "en uso".
                 NoBorrar("relojes", "old.descripcion = 'Deposito'")
                 For Each i As ListViewItem In r.lvRegistradores.Items
                     i.Checked = True
                 Next
                 Respuestas.Enqueue(DialogResult.Yes)
                 ' Two confirmations are answered Yes for this batch delete.
                 Respuestas.Enqueue(DialogResult.Yes)
                 r.btnBorrar.PerformClick()
                 Esperar()
                 Assert.Equal("Deposito", Lista(r))
                 ' After a batch with a failed row, the commands are enabled again, and they are
                 ' also enabled again after an edit is cancelled.
                 Assert.True(r.btnNuevo.Enabled)
                 r.tsmEditar.PerformClick()
                 r.cmCancelar.PerformClick()
                 Assert.True(r.btnNuevo.Enabled)
             End Sub)
        Assert.Contains("Error en la rutina de borrado de registrador. Detalle: P0001: en uso", Mensajes)
        ' Only the two rows that were actually deleted are counted.
        Assert.Equal("Se han eliminado 2 registradores.", Mensajes.Last())
    End Sub

    <Fact>
    Public Sub SearchesByNumeroOrDescripcionAndSorts()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim r = Equipos(f)
                 Alta(r, "Porteria Norte", "5", "Rugby USB")
                 Alta(r, "Garita", "7", "Rugby COM")
                 Alta(r, "Porteria Sur", "3", "Rugby USB")
                 Assert.Equal(132, r.txtDato.TextBox.Width)
                 r.cbBuscarPor.Text = "Numero"
                 r.txtDato.Text = "7"
                 r.btnBuscar.PerformClick()
                 Assert.Equal("Garita", Lista(r))
                 r.cbBuscarPor.Text = "Descripcion"
                 r.txtDato.Text = "Porteria"
                 ' Clicking the number header applies the typed description filter and sorts by
                 ' number, so "Porteria Sur" (3) comes before "Porteria Norte" (5).
                 Clic(r.lblLstNumero)
                 Assert.Equal("Porteria Sur,Porteria Norte", Lista(r))
             End Sub)
        ' Only the three saves showed messages; searching and sorting show none.
        Assert.Equal(3, Mensajes.Count)
    End Sub
End Class
