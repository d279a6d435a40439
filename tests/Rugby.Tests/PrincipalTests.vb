''' <summary>
''' Tests the main form: the login panel with its hidden menu, the three menu groups, and login when
''' usuarios is empty. It also checks login with an MD5-hashed password, that each menu entry opens
''' its screen, and that an info.cfg naming Access gets the provider's refusal.
''' </summary>
Public Class PrincipalTests

    <Fact>
    Public Sub OpensWithItsMenuGroupsAndTheLoginPanel()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Assert.True(f.panelLogin.Visible)
                 Assert.False(f.ebMenu.Visible)
                 ' The groups are compared in display order.
                 Assert.Equal({"Sistema", "Operacion Basica", "Control de Rondas"}, f.ebMenu.Groups.Select(Function(g) g.Text).ToArray())
                 Assert.Contains("rugby_test", f.lblBDActual.Text)
                 Cerrar()
             End Sub)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub FirstLoginOnAnEmptyUsuariosLetsTheUserInWithEveryPermission()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 ' No user is created, so "admin" with an empty password gets in with permission
                 ' "0" everywhere.
                 Ingresar(f, "admin", "")
                 Assert.False(f.panelLogin.Visible)
                 Assert.True(f.ebMenu.Visible)
                 Assert.True(f.ebgRondas.Visible)
                 Assert.Contains("admin", f.lblUsuario.Text)
                 Assert.Equal("0", oUsuarioLogueado.PermisoCFG)
                 Assert.Equal("0", oUsuarioLogueado.permisoRondas)
                 Cerrar()
             End Sub)
    End Sub

    <Fact>
    Public Sub LoginTakesTheRightPasswordAndRefusesAWrongOneOrAnUnknownUser()
        BaseNueva()
        ' The stored password is the MD5 hash of "secreta", and the login hashes what is typed
        ' before comparing.
        AltaUsuario("Perez", "Ana", "ana", GenerarHashMD5("secreta"), "1")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "ana", "otra")
                 Assert.True(f.panelLogin.Visible)
                 Ingresar(f, "nadie", "secreta")
                 Assert.True(f.panelLogin.Visible)
                 Ingresar(f, "ana", "secreta")
                 Assert.False(f.panelLogin.Visible)
                 Assert.Equal("ana", oUsuarioLogueado.Login)
                 ' Without PermisoCFG "0" the parameters panel stays hidden.
                 Menu(f, f.btnParametros)
                 Assert.False(f.panelCFG.Visible)
                 Cerrar()
             End Sub)
        ' There are three messages in all; the first two are the wrong password and the unknown
        ' user.
        Assert.True(3 = Mensajes.Count, String.Join(" | ", Mensajes))
        Assert.Contains("clave", Mensajes(0))
        Assert.Contains("no existe", Mensajes(1))
    End Sub

    <Fact>
    Public Sub EveryMenuEntryOpensItsScreen()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Menu(f, f.btnParametros)
                 Assert.True(f.panelCFG.Visible)
                 Menu(f, f.btnComunicacion)
                 Assert.True(f.panelComunicacion.Visible)
                 Assert.False(f.panelCFG.Visible)
                 ' Each entry is opened in turn, and the open forms are then checked against the
                 ' names of these eight screens.
                 For Each oItem In {f.btnUsuarios, f.btnAuditoria, f.btnRelojes, f.btnSerenos, f.btnRondas, f.btnTouch, f.btnRecorridos, f.btnFichadas}
                     Menu(f, oItem)
                 Next
                 Dim asAbiertas = Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name).ToList()
                 Assert.Subset(asAbiertas.ToHashSet(), {"formUsuarios", "FormAuditoria", "frmRegistradores", "FormSerenos", "FormRondas", "FormTouchs", "FormRecorridos", "FormFichadas"}.ToHashSet())
                 Menu(f, f.btnSalir)
                 ' Salir hides the main form.
                 Assert.False(f.Visible)
                 Cerrar()
             End Sub)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub AnInfoCfgNamingAccessKeepsItsWholePathAndGetsTheProvidersRefusal()
        BaseNueva()
        ' The path itself contains '=', so only the first '=' on a line may separate key from
        ' value.
        IO.File.WriteAllText(IO.Path.Combine(Carpeta, "info.cfg"), "tipoBD=Access" & vbLf & "BaseDatos=rugby=2026.mdb" & vbLf)
        EnUI(Sub()
                 Dim f = Principal()
                 Assert.Contains("Sin conexion", f.lblBDActual.Text)
                 Cerrar()
             End Sub)
        ' The connection is refused and the first message names the Jet 4.0 provider; the label
        ' shows "Sin conexion".
        Assert.Contains("Microsoft.Jet.OLEDB.4.0", Mensajes(0))
        Assert.Equal("rugby=2026.mdb", oSistemaCFG.DirBaseDatos)
    End Sub
End Class
