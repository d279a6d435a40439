''' <summary>
''' Tests the parameters panel on the main form. Saving writes the cfg table, the info.cfg file in
''' Carpeta and one audit row holding the before and after values. A timeout that is not a number
''' stops the whole save. The database update reports the base as current, and connect opens a new
''' connection to the server typed in.
''' </summary>
Public Class ParametrosTests

    <Fact>
    Public Sub GrabarWritesTableCfgInfoCfgAndTheAudit()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Menu(f, f.btnParametros)
                 Assert.Equal("Mi Empresa", f.txtEmpresa.Text)
                 Assert.True(f.rbPG.Checked)
                 Assert.Equal("rugby_test", f.txtBD.Text)
                 f.txtEmpresa.Text = "Vigilancia Sur"
                 f.txtTimeOut.Text = "5"
                 f.btnGrabarCFGSistema.PerformClick()
                 Esperar()
                 ' Clearing the values in memory before pLeerCFG proves they are read back from
                 ' the database.
                 oSistemaCFG.Empresa = ""
                 oSistemaCFG.TimeOut = 0
                 pLeerCFG(oCNX)
                 Assert.Equal("Vigilancia Sur", oSistemaCFG.Empresa)
                 Assert.Equal(5, oSistemaCFG.TimeOut)
                 Cerrar()
             End Sub)
        ' info.cfg stores the database name and the type as key=value lines.
        Assert.Contains("nombreBD=rugby_test", IO.File.ReadAllText(IO.Path.Combine(Carpeta, "info.cfg")))
        Assert.Contains("tipoBD=PostgreSQL", IO.File.ReadAllText(IO.Path.Combine(Carpeta, "info.cfg")))
        Assert.Equal("Parametros", Valor("select aud_funcion from auditoria"))
        Assert.Contains("Vigilancia Sur", CStr(Valor("select aud_despues from auditoria")))
        ' aud_antes holds the previous company name and aud_despues the new one.
        Assert.Contains("Mi Empresa", CStr(Valor("select aud_antes from auditoria")))
    End Sub

    <Fact>
    Public Sub ATimeoutThatIsNotANumberIsShownAsAnErrorAndNotSaved()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Menu(f, f.btnParametros)
                 f.txtEmpresa.Text = "Otra"
                 f.txtTimeOut.Text = "cinco"
                 f.btnGrabarCFGSistema.PerformClick()
                 Esperar()
                 Cerrar()
             End Sub)
        Assert.Contains("No se pudieron grabar", Mensajes.Single())
        ' Even the valid company change is left out, and no audit row is written.
        Assert.Equal("Mi Empresa", Valor("select empresaNombre from cfg"))
        Assert.Equal(0L, Valor("select count(*) from auditoria"))
    End Sub

    <Fact>
    Public Sub ActualizarFindsTheDatabaseUpToDateAndConectarReconnects()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Menu(f, f.btnParametros)
                 f.btnActualizarBD.PerformClick()
                 Esperar()
                 ' Connect uses the server typed here, and the label then names it.
                 f.txtServidorBD.Text = "127.0.0.1"
                 f.btnConectarBD.PerformClick()
                 Esperar()
                 Assert.Equal(ConnectionState.Open, oCNX.State)
                 Assert.Contains("127.0.0.1", f.lblBDActual.Text)
                 Cerrar()
             End Sub)
        ' Updating and reconnecting together show only the up-to-date message.
        Assert.Equal({"La base de datos esta actualizada"}, Mensajes.ToArray())
    End Sub
End Class
