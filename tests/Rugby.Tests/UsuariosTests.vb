''' <summary>
''' Exercises the users window (formUsuarios) end to end: adding a user with chosen permissions and
''' a password, logging in again after every window is closed, editing, deleting the shown user or
''' several checked ones, searching and sorting. Users come either from the form through Alta, which
''' always ticks the CFG, Serenos and Usuarios boxes, or straight from SQL through AltaUsuario, with
''' a hash from GenerarHashMD5 and every permission set to "0". A login after Cerrar gets a new main
''' window from My.Forms, so it reads only what was stored. Message texts, stored hashes, permission
''' strings and auditoria rows are checked once EnUI returns.
''' </summary>
Public Class UsuariosTests

    Private Shared Function Usuarios(f As FormPrincipal) As formUsuarios
        Menu(f, f.btnUsuarios)
        Return Rugby.My.MyProject.Forms.formUsuarios
    End Function

    Private Shared Sub Alta(u As formUsuarios, sApellido As String, sNombre As String, sLogin As String, sClave As String)
        u.btnNuevo.PerformClick()
        u.txtApellido.Text = sApellido
        u.txtNombre.Text = sNombre
        u.txtLogin.Text = sLogin
        u.txtClave.Text = sClave
        ' Ticked boxes end up stored as "0" and unticked ones as "1", as the permission asserts
        ' further down show.
        u.chkCFG.Checked = True
        u.chkSerenos.Checked = True
        u.chkUsuarios.Checked = True
        u.btnGrabar.PerformClick()
        Esperar()
    End Sub

    Private Shared Function Lista(u As formUsuarios) As String
        ' Column 3 holds the login.
        Return String.Join(",", u.lvUsuarios.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text))
    End Function

    <Fact>
    Public Sub ANewUserWithPermissionsAndPasswordLogsInAfterARestart()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim u = Usuarios(f)
                 Assert.True(u.ebgRondas.Visible)
                 Alta(u, "Perez", "Ana", "ana", "secreta")
                 Assert.Equal("ana", Lista(u))
                 ' Closing every window and calling Principal again gives a new main window, so
                 ' the logins below use only the stored data.
                 Cerrar()
                 f = Principal()
                 Ingresar(f, "ana", "mala")
                 Assert.True(f.panelLogin.Visible)
                 Ingresar(f, "ana", "secreta")
                 Assert.False(f.panelLogin.Visible)
                 ' CFG was ticked and reads "0"; Equipos was not ticked and reads "1".
                 Assert.Equal("0", oUsuarioLogueado.PermisoCFG)
                 Assert.Equal("0", oUsuarioLogueado.permisoSereno)
                 Assert.Equal("1", oUsuarioLogueado.PermisoEquipos)
                 Cerrar()
             End Sub)
        ' Exactly one box is shown in the whole run, and its text mentions clave.
        Assert.Contains("clave", Mensajes.Single())
        Assert.Equal("Alta", Valor("select aud_operacion from auditoria where aud_funcion = 'Usuarios'"))
    End Sub

    <Fact>
    Public Sub EditKeepsThePasswordAndALoginThatExistsIsRefused()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim u = Usuarios(f)
                 Alta(u, "Perez", "Ana", "ana", "secreta")
                 Alta(u, "Diaz", "Luis", "luis", "clave2")
                 ' The login ana is taken, so this add is refused with the first message and the
                 ' list keeps two users.
                 Alta(u, "Gomez", "Otra", "ana", "x")
                 Assert.Equal("ana,luis", Lista(u))
                 Elegir(u.lvUsuarios, 1)
                 Assert.Equal("luis", u.txtLogin.Text)
                 u.tsmEditar.PerformClick()
                 u.txtNombre.Text = "Luis Alberto"
                 u.btnGrabar.PerformClick()
                 Esperar()
                 ' A second edit of the same user tries the taken login ana and must be refused.
                 u.tsmEditar.PerformClick()
                 u.txtLogin.Text = "ana"
                 u.btnGrabar.PerformClick()
                 Esperar()
                 Cerrar()
             End Sub)
        ' Exactly these three boxes, in this order, so the two successful adds show none.
        Assert.Equal({"El usuario ingresado ya existe, selecciones otro codigo para ingreso al sistema.",
                      "Se ha actualizado al usuario con exito.",
                      "No se actualizaron los datos del usuario por que el usuario (login) ingresado ya existe."}, Mensajes.ToArray())
        Assert.Equal("Luis Alberto", Valor("select nombre from usuarios where login = 'luis'"))
        ' The stored hash is still that of clave2, so the edit left the password as it was.
        Assert.Equal(GenerarHashMD5("clave2"), Valor("select clave from usuarios where login = 'luis'"))
    End Sub

    <Fact>
    Public Sub DeletesTheShownUserAndTheCheckedOnesButNeverTheLoggedIn()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim u = Usuarios(f)
                 ' The loop adds the users out of order, but the delete below shows they are
                 ' listed as ana, eva, juan, luis.
                 For Each s In {"ana", "luis", "eva", "juan"}
                     Alta(u, "Ap" & s, "No" & s, s, "c")
                 Next
                 Cerrar()
                 f = Principal()
                 Ingresar(f, "ana", "c")
                 u = Usuarios(f)
                 ' The shown user: the logged-in one is refused, another one goes.
                 u.btnBorrar.PerformClick()
                 Esperar()
                 ' Row 1 is eva, whose delete goes through.
                 Elegir(u.lvUsuarios, 1)
                 u.btnBorrar.PerformClick()
                 Esperar()
                 ' The joined messages serve as the failure text, so a mismatch shows what the
                 ' boxes said.
                 Assert.True("ana,juan,luis" = Lista(u), String.Join("|", Mensajes))
                 ' The checked ones, the logged-in user among them.
                 For Each i As ListViewItem In u.lvUsuarios.Items
                     i.Checked = True
                 Next
                 Respuestas.Enqueue(DialogResult.Yes)
                 u.btnBorrar.PerformClick()
                 Esperar()
                 ' ana is skipped, while juan and luis are deleted.
                 Assert.Equal("ana", Lista(u))
                 Cerrar()
             End Sub)
        ' Index 1 is the refusal of the shown user, index 5 the refusal of ana among the checked
        ' ones, and index 6 the count, which leaves ana out.
        Assert.Contains("No puede borrar el usuario que esta usando el sistema", Mensajes(1))
        Assert.Contains("No se puede eliminar al usuario ana", Mensajes(5))
        Assert.Equal("Se han eliminado 2 usuarios.", Mensajes(6))
        ' One Baja for eva and two for juan and luis; the refusals add none.
        Assert.Equal(3L, Valor("select count(*) from auditoria where aud_operacion = 'Baja'"))
    End Sub

    <Fact>
    Public Sub SearchesByUsuarioApellidoOrNombreAndSortsByAColumn()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim u = Usuarios(f)
                 Alta(u, "Zapata", "Ana", "ana", "c")
                 Alta(u, "Alvarez", "Luis", "luis", "c")
                 Alta(u, "Perez", "Lucia", "lucia", "c")
                 Assert.Equal(132, u.txtDato.TextBox.Width)
                 u.cbBuscarPor.Text = "Nombre"
                 ' Lu matches Luis and Lucia but not Ana.
                 u.txtDato.Text = "Lu"
                 u.btnBuscar.PerformClick()
                 Assert.Equal("luis,lucia", Lista(u))
                 u.cbBuscarPor.Text = "Apellido"
                 ' ez ends both Alvarez and Perez, so the Apellido search matches inside the text,
                 ' not only at its start; Zapata is left out.
                 u.txtDato.Text = "ez"
                 u.btnBuscar.PerformClick()
                 Assert.Equal("luis,lucia", Lista(u))
                 u.cbBuscarPor.Text = "Usuario"
                 ' Only ana holds "an"; neither lucia nor luis does.
                 u.txtDato.Text = "an"
                 u.btnBuscar.PerformClick()
                 Assert.Equal("ana", Lista(u))
                 ' With the search text emptied, sorting by Apellido lists all three users:
                 ' Alvarez, Perez, Zapata.
                 u.txtDato.Text = ""
                 Clic(u.lblLstApellido)
                 Assert.Equal("luis,lucia,ana", Lista(u))
                 Cerrar()
             End Sub)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub ShowingAUserAfterACancelledNewDoesNotChangeItsPassword()
        BaseNueva()
        ' Written by SQL with hashed passwords and every permission "0", so ana can open the users
        ' window.
        AltaUsuario("Perez", "Ana", "ana", GenerarHashMD5("secreta"), "0")
        AltaUsuario("Diaz", "Luis", "luis", GenerarHashMD5("clave2"), "0")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "ana", "secreta")
                 Dim u = Usuarios(f)
                 ' A new user is started with a password typed and then cancelled before another
                 ' row is shown and edited.
                 u.btnNuevo.PerformClick()
                 u.txtClave.Text = "otra"
                 u.btnCancelar.PerformClick()
                 Elegir(u.lvUsuarios, 1)
                 u.tsmEditar.PerformClick()
                 u.txtNombre.Text = "Ana Maria"
                 u.btnGrabar.PerformClick()
                 Esperar()
             End Sub)
        Assert.Equal(GenerarHashMD5("secreta"), Valor("select clave from usuarios where login = 'ana'"))
        ' The edit's after-image in auditoria must not mention clave.
        Assert.DoesNotContain("clave", CStr(Valor("select aud_despues from auditoria where aud_operacion = 'Edicion'")))
    End Sub

    <Fact>
    Public Sub ANewUserGetsNeitherThePasswordNorThePermissionsOfTheShownUser()
        BaseNueva()
        AltaUsuario("Gomez", "Ana", "agomez", GenerarHashMD5("clave1"), "0")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "agomez", "clave1")
                 Dim u = Usuarios(f)
                 ' The logged-in user's own row is shown before Nuevo, so anything carried over
                 ' from it would turn up in the new user.
                 Elegir(u.lvUsuarios, 0)
                 Respuestas.Enqueue(DialogResult.Yes)
                 ' The password is empty; Alta ticks CFG, Serenos and Usuarios but not
                 ' Inhabilitar, Habilitar or Numerar.
                 Alta(u, "Vega", "Raul", "rvega", "")
                 Cerrar()
                 f = Principal()
                 Ingresar(f, "rvega", "")
                 Assert.False(f.panelLogin.Visible)
             End Sub)
        ' The empty password is stored as an empty string, not as agomez's hash.
        Assert.Equal("", Valor("select clave from usuarios where login = 'rvega'"))
        ' The unticked boxes give "1" each, while agomez has "0" for every permission.
        Assert.Equal("111", Valor("select permisoInhabilitar || permisoHabilitar || permisoNumerar from usuarios where login = 'rvega'"))
    End Sub
End Class
