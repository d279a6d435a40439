''' <summary>
''' Runs the communication panel against an Equipo object built from a port name, a device number, a
''' model and record lines. Reloj inserts the matching device row, whose archivo is
''' "&lt;port&gt;-lectura.txt" under Carpeta. Panel logs in and selects the device, and Resultados
''' gathers the panel's output lines. Each test then checks that output, the lectura file, the rows
''' stored in fichadas and the audit rows.
''' </summary>
Public Class ComunicacionTests

    Private Shared Sub Reloj(sDescripcion As String, iNumero As Integer, sPuerto As String, iModelo As Integer)
        ' The values are joined straight into the SQL, and the speed is always '9600'. Model 2
        ' shows as "Rugby USB" and model 1 as "Rugby COM". Tests read the file named by archivo
        ' after the panel has written to it.
        Valor("insert into relojes (descripcion, numero, serie, velocidad, modelo, archivo) values ('" & sDescripcion & "', " & iNumero & ", '" & sPuerto & "', '9600', '" & iModelo & "', '" & IO.Path.Combine(Carpeta, sPuerto & "-lectura.txt") & "')")
    End Sub

    ''' <summary>Logs in, opens the communication panel and chooses the device.</summary>
    Private Shared Function Panel(sDescripcion As String) As FormPrincipal
        Dim f = Principal()
        Ingresar(f, "admin", "")
        Menu(f, f.btnComunicacion)
        ' First throws if no radio button carries the description, so the device row must exist
        ' before the panel is opened.
        f.panelRelojes.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = sDescripcion).Checked = True
        Return f
    End Function

    Private Shared Function Resultados(f As FormPrincipal) As String
        ' The lines are joined with vbLf so that Contains can find one result line anywhere in the
        ' output.
        Return String.Join(vbLf, f.lvResultados.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub LeerUsbWritesFileAndFichadasMarksTheErroneousAndErasesTheDevice()
        BaseNueva()
        Reloj("Porteria", 5, "COM5", 2)
        ' Of the three records, only the one with event 45 is rejected; it becomes the "evento
        ' invalido" line of the file.
        Using oEquipo As New Equipo("COM5", 5, "USB", "1A2B 15/12/2026 08:30 30", "3C4D 15/12/2026 09:00 31", "5E6F 15/12/2026 09:30 45")
            Dim sSalida As String = ""
            EnUI(Sub()
                     Dim f = Panel("Porteria")
                     Assert.Equal("Rugby USB", f.cbModelo.Text)
                     f.chkBorrarAutomatico.Checked = True
                     Respuestas.Enqueue(DialogResult.No) ' do not cancel the erase after erroneous records
                     f.btnLeer.PerformClick()
                     sSalida = Resultados(f)
                     Cerrar()
                 End Sub)
            Assert.True(sSalida.Contains(" = Total: 3, Correctas: 2, Erroneas: 1"), sSalida)
            Assert.True(sSalida.Contains(" = Borrado exitoso."), sSalida)
            ' Because the erase succeeded, the device's own record file is now empty.
            Assert.Empty(IO.File.ReadAllText(oEquipo.Registros))
        End Using
        Dim asArchivo = IO.File.ReadAllLines(IO.Path.Combine(Carpeta, "COM5-lectura.txt"))
        ' Each file line is a leading space, the touch, the date with the current year in place of
        ' the record's year, the time, the two-digit device number (05) and the event.
        Assert.Equal(" 1A2B 15/12/" & Now.Year & " 08:30 05 30", asArchivo(0))
        Assert.Contains("*** evento invalido.", asArchivo(2))
        Assert.Equal(2L, Valor("select count(*) from fichadas"))
        ' fechatexto is yyyyMMdd in the current year. Replace maps that year back to 2026, so the
        ' test passes in any year.
        Assert.Equal("20261215", Valor("select fechatexto from fichadas where touch = '3C4D'").ToString().Replace(Now.Year.ToString(), "2026"))
        Assert.Contains("Total leidas: 3, Correctas: 2, Erroneas: 1, Grabadas: 2, Borrar S", CStr(Valor("select aud_despues from auditoria where aud_operacion = 'Lectura'")))
    End Sub

    <Fact>
    Public Sub LeerComReadsEachRecordAndKeepsThemWithoutBorrarAlLeer()
        BaseNueva()
        Reloj("Garita", 7, "COM6", 1)
        ' Record "0ABC" has an invalid touch, so only "1A2B" reaches fichadas.
        Using oEquipo As New Equipo("COM6", 7, "COM", "1A2B 14/12/2026 22:15 30", "0ABC 14/12/2026 23:00 30")
            Dim sSalida As String = ""
            EnUI(Sub()
                     Dim f = Panel("Garita")
                     Assert.Equal("Rugby COM", f.cbModelo.Text)
                     f.chkBorrarAutomatico.Checked = False
                     f.btnLeer.PerformClick()
                     sSalida = Resultados(f)
                     Cerrar()
                 End Sub)
            Assert.Contains("INI B Ok", sSalida)
            Assert.Contains(" = 1A2B 14/12/" & Now.Year & " 22:15 07 30", sSalida)
            Assert.Contains(" = Total: 2, Correctas: 1, Erroneas: 1", sSalida)
            ' With automatic erase off, the device still holds both records after the read.
            Assert.Equal(2, IO.File.ReadAllLines(oEquipo.Registros).Length)
        End Using
        Assert.Contains("touch invalido", IO.File.ReadAllLines(IO.Path.Combine(Carpeta, "COM6-lectura.txt"))(1))
        Assert.Equal("1A2B", Valor("select touch from fichadas"))
    End Sub

    <Fact>
    Public Sub BorrarAndFechaYHoraGetTheDevicesAcknowledgement()
        BaseNueva()
        Reloj("Porteria", 5, "COM5", 2)
        Using oEquipo As New Equipo("COM5", 5, "USB", "1A2B 15/12/2026 08:30 30")
            Dim sFecha As String = "", sBorrar As String = "", sLeer As String = ""
            EnUI(Sub()
                     Dim f = Panel("Porteria")
                     ' The read further down reports this date back as "Fecha: 01/03/<year>
                     ' 10:15".
                     f.dtpComFecha.Value = New Date(Now.Year, 3, 1, 10, 15, 0)
                     f.btnFechaHora.PerformClick()
                     sFecha = Resultados(f)
                     ' Yes confirms the erase, so the later read finds nothing to read.
                     Respuestas.Enqueue(DialogResult.Yes)
                     f.btnBorrar.PerformClick()
                     sBorrar = Resultados(f)
                     f.btnLeer.PerformClick()
                     sLeer = Resultados(f)
                     Cerrar()
                 End Sub)
            Assert.Contains("Actualizacion exitosa !", sFecha)
            Assert.Contains("Borrado exitoso.", sBorrar)
            Assert.Contains(" = Fecha: 01/03/" & Now.Year & " 10:15", sLeer)
            Assert.Contains("no hay registraciones para leer.", sLeer)
        End Using
        ' Setting the date, erasing and reading are each audited once under 'Comunicacion'.
        Assert.Equal(3L, Valor("select count(*) from auditoria where aud_funcion = 'Comunicacion'"))
    End Sub

    <Fact>
    Public Sub APortThatDoesNotExistGetsTheProgramsMessage()
        BaseNueva()
        ' No Equipo is created for COM9, so the port cannot be opened and the read ends with that
        ' single message.
        Reloj("Porteria", 5, "COM9", 2)
        EnUI(Sub()
                 Dim f = Panel("Porteria")
                 f.btnLeer.PerformClick()
                 Cerrar()
             End Sub)
        Assert.Equal({"No existe o no se puede abrir el puerto serie seleccionado"}, Mensajes.ToArray())
    End Sub
End Class
