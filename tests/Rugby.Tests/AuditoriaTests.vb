''' <summary>
''' Drives the audit screen as a user would: it seeds users and audit rows straight into the
''' database, logs in, opens the list from the menu and compares its rows as one string built by
''' Filas. The first test checks that only today's rows show at first, then narrows by start date,
''' function and user, and opens a row in the detail view. The second test uses a surname that
''' itself contains a comma, and shows that an older row whose aud_antes is null makes the list
''' report a load error.
''' </summary>
Public Class AuditoriaTests

    Private Shared Function Filas(a As FormAuditoria) As String
        ' Takes subitems 1, 2 and 4 (user, function, after-text), joins them with commas and joins
        ' the rows with semicolons, so one comparison checks both content and order. The user
        ' column holds its own comma ("Perez, Ana"), so the result cannot be split back into
        ' fields.
        Return String.Join(";", a.lvAuditoria.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "," & i.SubItems(2).Text & "," & i.SubItems(4).Text))
    End Function

    <Fact>
    Public Sub ShowsTodaysRowsFiltersByDateUserAndFunctionAndOpensARow()
        BaseNueva()
        AltaUsuario("Perez", "Ana", "ana", "", "0")
        AltaUsuario("Diaz", "Luis", "luis", "", "0")
        ' User ids 1 and 2 are the two users created just above, in that order. Only the first row
        ' is three days old.
        Valor("insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues, aud_operacion) values " &
              "(now() - interval '3 days', 1, 'Usuarios', '', 'viejo', 'Alta'), " &
              "(now(), 1, 'Equipos', 'antes', 'despues', 'Edicion'), " &
              "(now(), 2, 'Usuarios', '', 'nuevo', 'Alta')")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "ana", "")
                 Menu(f, f.btnAuditoria)
                 Dim a = Rugby.My.MyProject.Forms.FormAuditoria
                 ' With the default date range, the three-day-old "viejo" row is left out.
                 Assert.Equal("Perez, Ana,Equipos,despues;Diaz, Luis,Usuarios,nuevo", Filas(a))
                 ' Moving the start date back five days brings the old row in, and choosing
                 ' "Usuarios" drops the "Equipos" row.
                 a.dtiDesde.Value = Now.AddDays(-5)
                 a.cbFuncion.Text = "Usuarios"
                 a.btnBuscar.PerformClick()
                 Assert.Equal("Perez, Ana,Usuarios,viejo;Diaz, Luis,Usuarios,nuevo", Filas(a))
                 a.cbUsuario.Text = "Diaz, Luis"
                 a.btnBuscar.PerformClick()
                 Assert.Equal("Diaz, Luis,Usuarios,nuevo", Filas(a))
                 a.lvAuditoria.FocusedItem = a.lvAuditoria.Items(0)
                 ' ListView has no PerformClick and OnDoubleClick is protected, so reflection
                 ' raises the double-click on the row set as FocusedItem.
                 GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a.lvAuditoria, {EventArgs.Empty})
                 Esperar()
                 Dim v = Rugby.My.MyProject.Forms.FormAuditoriaVista
                 Assert.True(v.Visible)
                 Assert.Equal("Usuario: Diaz, Luis", v.lblUsuario.Text)
                 Assert.Equal("Tarea: Usuarios - Alta", v.lblFuncion.Text)
                 Assert.Equal("nuevo", v.lblDespues.Text)
             End Sub)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub AUserIsFoundByTheCommaBeforeTheNameAndARowThatCannotBeShownIsReported()
        BaseNueva()
        ' The surname "Diaz, h" makes the shown name "Diaz, h, Luis", which has two commas.
        AltaUsuario("Diaz, h", "Luis", "luis", "", "0")
        Valor("insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues, aud_operacion) values " &
              "(now() - interval '3 days', 1, 'Usuarios', null, 'viejo', 'Alta'), (now(), 1, 'Usuarios', '', 'nuevo', 'Alta')")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "luis", "")
                 Menu(f, f.btnAuditoria)
                 Dim a = Rugby.My.MyProject.Forms.FormAuditoria
                 a.cbUsuario.Text = "Diaz, h, Luis"
                 a.btnBuscar.PerformClick()
                 Assert.Equal("Diaz, h, Luis,Usuarios,nuevo", Filas(a))
                 ' A partial name matches no user, so the list comes back empty.
                 a.cbUsuario.Text = "Diaz"
                 a.btnBuscar.PerformClick()
                 Assert.Equal("", Filas(a))
                 a.cbUsuario.Text = ""
                 a.dtiDesde.Value = Now.AddDays(-5)
                 a.btnBuscar.PerformClick()
             End Sub)
        ' Single also proves that only one message was shown. Only the first 34 characters, the
        ' fixed prefix, are compared.
        Assert.Equal("Error en carga de lista auditoria.", Left(Mensajes.Single(), 34))
    End Sub
End Class
