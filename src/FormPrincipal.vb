' Handlers on the main form drive a clock device over the serial port: one downloads its records,
' one erases them, and one sets its date and time. Each handler reopens puertoSerie with the port,
' speed and timeout taken from the form. It then writes an STX…ETX frame with a checksum suffix
' and waits in a DoEvents loop until the shared Rpta_serie holds enough characters or the shared
' sysTimeOut is no longer positive. The cbModelo text "Rugby USB" selects one frame and reply
' layout, and any other model selects the other. The download alone also writes a trace log, a
' report file and database rows, then optionally erases the device and records an audit entry.
Imports System.IO

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

#Region "COMUNICACION"
    ''' <summary>
    ''' Downloads every record from the device. The steps run in this order: open the port, send INI
    ''' A, send INI B on "Rugby COM" only, send the read command, loop once per record, write the
    ''' file and the database, optionally erase, then audit. The labels fFin and fCerrar let early
    ''' exits skip later stages but still reach the port close and the audit.
    ''' </summary>
    Private Sub btnLeer_Click(sender As System.Object, e As System.EventArgs) Handles btnLeer.Click
        Dim sComando As String
        Dim sFechaActual As String
        Dim sTipoBorrado As String
        Dim sFechaUltBorrado As String
        Dim iBuffer As Integer
        Dim iCantRegistros As Integer
        Dim iCantCorrectas As Integer
        Dim iCantErroneas As Integer
        Dim iCantGrabadasBD As Integer
        Dim iBufferInicial As Integer
        Dim sActual As String
        Dim sTiempo As String
        Dim oReporteLinea As String
        Dim asReporte As New List(Of String)
        Dim swArchivo As StreamWriter
        Dim oAuditoria As cAuditoria
        Dim i As Integer
        Dim sNumReloj As String
        Dim sFecha As String
        Dim sHora As String

        ' lvResultados is rebuilt as a single wide column, because every status, debug and record
        ' line is added as a plain item.
        lvResultados.Columns.Clear()
        lvResultados.Columns.Add("  ", 400)

        iCantCorrectas = 0
        iCantErroneas = 0
        iCantRegistros = 0
        iBufferInicial = 0
        iCantGrabadasBD = 0

        sComando = ""
        sActual = ""
        sFechaActual = ""
        sTipoBorrado = "0"
        sTiempo = "0"
        sFechaUltBorrado = ""
        oReporteLinea = ""
        asReporte.Clear()

        lvResultados.Items.Clear()

        ' The trace log is named log-yyyyMMdd-HHmm.log in the application directory. This
        ' StreamWriter constructor overwrites, so a second read within the same minute replaces
        ' the earlier trace.
        Dim fichero As New System.IO.StreamWriter(My.Application.Info.DirectoryPath + "\log-" & Now.Year.ToString() + Format(Now.Month, "00") + Format(Now.Day, "00") & "-" + Format(Now.Hour, "00") + Format(Now.Minute, "00") + ".log")

        Try
            If puertoSerie.IsOpen Then
                puertoSerie.Close()
            End If
            puertoSerie.PortName = cbComPuerto.Text
            puertoSerie.BaudRate = CInt(cbComVelocidad.Text)
            ' The form's timeout is in seconds, so 2 becomes 2000 ms. A value of 0 falls back to
            ' 300 ms, and non-numeric text throws into the outer Catch, which reports a port
            ' error.
            puertoSerie.ReadTimeout = (CInt(txtComTimeOut.Text) * 1000)
            If puertoSerie.ReadTimeout = 0 Then
                puertoSerie.ReadTimeout = 300
            End If
            puertoSerie.Open()

            lvResultados.Items.Add("Abriendo puerto: OK")
            lvResultados.Items.Add("Enviando Inicializacion ...")

            ' The device number is formatted differently per model. With 5 typed in, USB sends STX
            ' "05A" ETX and the other model sends STX "E5A" ETX, using the text exactly as typed.
            ' The expected reply length is 27 or 15 characters.
            If Me.cbModelo.Text = "Rugby USB" Then
                sComando = Chr("2") + Format(CInt(txtComNumero.Text), "00") + "A" + Chr("3")
                iBufferInicial = 27
            Else
                sComando = Chr("2") + "E" + txtComNumero.Text + "A" + Chr("3")
                iBufferInicial = 15
            End If
            ' The command text is converted to hex, passed to checksum, and the result is
            ' converted back and appended after ETX. The read, erase and clock commands are framed
            ' the same way.
            sComando = sComando + hextostr(checksum(StrToHex(sComando)))
            If chkDebug.Checked Then
                lvResultados.Items.Add(" > " & sComando)
            End If

            fichero.WriteLine(Now & " - INI A")
            fichero.WriteLine(" > " & StrToHex(sComando))

            Rpta_serie = ""
            ' The port encoding is set to code page 850 before the first write, and it stays on
            ' puertoSerie for the later writes.
            puertoSerie.Encoding = System.Text.Encoding.GetEncoding(850)
            puertoSerie.Write(sComando)

            sysTimeOut = (CInt(txtComTimeOut.Text) * 1000)
            If sysTimeOut = 0 Then
                sysTimeOut = 300
            End If
            timerTimeOut.Enabled = True
            ' Nothing inside the loop changes Rpta_serie or sysTimeOut. The wait therefore depends
            ' on handlers that run while DoEvents pumps messages, and it ends when the reply
            ' reaches iBufferInicial characters or the timeout is no longer positive.
            Do While Rpta_serie.Length < iBufferInicial And sysTimeOut > 0
                Application.DoEvents()
            Loop
            timerTimeOut.Enabled = False

            If chkDebug.Checked Then
                lvResultados.Items.Add(" < " & StrToHex(Rpta_serie))
            End If
            fichero.WriteLine(" < " & StrToHex(Rpta_serie))

            ' Only "Rugby COM" acknowledges the INI A reply with ACK (0x06), and it does so even
            ' after a timeout.
            If Me.cbModelo.Text = "Rugby COM" Then
                puertoSerie.Write(Chr(6))
                If chkDebug.Checked Then
                    lvResultados.Items.Add(" > (hexa) 06")
                End If
            End If

            ' sysTimeOut still being positive is the only success test, and the reply content is
            ' not checked. A timeout jumps to fCerrar, so no download or file is produced.
            If sysTimeOut > 0 Then
                lvResultados.Items.Add("INI A Ok")
            Else
                lvResultados.Items.Add("INI A Error. Se supero el tiempo de espera.")
                GoTo fCerrar
            End If

            ' The USB reply is read by fixed offsets: position 4 holds the erase type, 5–12 the
            ' last-erase stamp, 13–20 the current stamp and 21–25 the record count. The year is
            ' always taken from the PC clock. sTiempo holds the record count here, not a time.
            If Me.cbModelo.Text = "Rugby USB" Then
                sTipoBorrado = Mid(Rpta_serie, 4, 1)
                sFechaUltBorrado = Mid(Rpta_serie, 5, 2) & "/" & Mid(Rpta_serie, 7, 2) & "/" & Now.Year.ToString & " " & Mid(Rpta_serie, 9, 2) & ":" & Mid(Rpta_serie, 11, 2)
                sFechaActual = Mid(Rpta_serie, 13, 2) & "/" & Mid(Rpta_serie, 15, 2) & "/" & Now.Year.ToString & " " & Mid(Rpta_serie, 17, 2) & ":" & Mid(Rpta_serie, 19, 2)
                sTiempo = Mid(Rpta_serie, 21, 5)
                If sTipoBorrado = "0" Then
                    sTipoBorrado = "Operador"
                Else
                    sTipoBorrado = "Reset de memoria"
                End If
            Else
                ' For the other models the current date comes from INI A, with the two-digit
                ' fields at positions 7 and 5 joined in that order. The last-erase stamp and the
                ' count arrive later in INI B.
                sFechaActual = Mid(Rpta_serie, 7, 2) & "/" & Mid(Rpta_serie, 5, 2) & "/" & Now.Year.ToString & " " & Mid(Rpta_serie, 9, 2) & ":" & Mid(Rpta_serie, 11, 2)
            End If

            ' On "Rugby COM" a second frame (B) follows a pause. Its reply must reach 18
            ' characters, and it carries the last-erase stamp at positions 5–12 and the record
            ' count at positions 13–17.
            If Me.cbModelo.Text = "Rugby COM" Then
                pausa(1)
                'ENVIO EL INICIO B
                sComando = Chr("2") + "E" + txtComNumero.Text + "B" + Chr("3")
                sComando = sComando + hextostr(checksum(StrToHex(sComando)))
                Rpta_serie = ""
                If chkDebug.Checked Then
                    lvResultados.Items.Add(" > " & sComando)
                End If

                fichero.WriteLine(Now & " - INI B")
                fichero.WriteLine(" > " & StrToHex(sComando))

                puertoSerie.Encoding = System.Text.Encoding.GetEncoding(850)
                puertoSerie.Write(sComando)

                sysTimeOut = (CInt(txtComTimeOut.Text) * 1000)
                If sysTimeOut = 0 Then
                    sysTimeOut = 300
                End If
                timerTimeOut.Enabled = True
                Do While Rpta_serie.Length < 18 And sysTimeOut > 0
                    Application.DoEvents()
                Loop
                timerTimeOut.Enabled = False

                If chkDebug.Checked Then
                    lvResultados.Items.Add(" < " & StrToHex(Rpta_serie))
                End If
                fichero.WriteLine(" < " & StrToHex(Rpta_serie))

                ' The INI B reply is acknowledged before the timeout check, as INI A was.
                puertoSerie.Write(Chr(6))
                If chkDebug.Checked Then
                    lvResultados.Items.Add(" > (hexa) 06")
                End If
                If sysTimeOut > 0 Then
                    lvResultados.Items.Add("INI B Ok")
                Else
                    lvResultados.Items.Add("INI B Error. Se supero el tiempo de espera.")
                    GoTo fCerrar
                End If

                sFechaUltBorrado = Mid(Rpta_serie, 7, 2) & "/" & Mid(Rpta_serie, 5, 2) & "/" & Now.Year.ToString & " " & Mid(Rpta_serie, 9, 2) & ":" & Mid(Rpta_serie, 11, 2)
                sTiempo = Mid(Rpta_serie, 13, 5)
            End If

            lvResultados.Items.Add(" = Fecha: " & sFechaActual)
            lvResultados.Items.Add(" = Cantidad de registros: " & sTiempo)
            lvResultados.Items.Add(" = Ultimo borrado: " & sFechaUltBorrado)
            lvResultados.Items.Add(" = Borrado por: " & sTipoBorrado)

            ' Val reads the leading digits, so "00012" gives 12. Empty or non-numeric text gives
            ' 0, which counts as an empty device.
            iCantRegistros = Val(sTiempo)

            Try
                lvResultados.Items.Add("Leyendo registros ...")
                ' An empty device jumps straight to fFin. The totals line is skipped, but the
                ' output file is still opened and the auto-erase logic still runs.
                If iCantRegistros = 0 Then
                    lvResultados.Items.Add("no hay registraciones para leer.")
                    GoTo fFin
                End If

                If Me.cbModelo.Text = "Rugby COM" Then
                    pausa(1)
                End If

                iBuffer = 0
                Rpta_serie = ""

                ' The first reply carries one extra leading character, so it is awaited at 18
                ' (USB) or 19 characters. Every later record needs one character fewer.
                If Me.cbModelo.Text = "Rugby USB" Then
                    iBufferInicial = 18
                    sComando = Chr("2") + Format(CInt(txtComNumero.Text), "00") + "0" + Chr("3")
                Else
                    iBufferInicial = 19
                    sComando = Chr("2") + "R" + txtComNumero.Text + "0" + Chr("3")
                End If

                sComando = sComando + hextostr(checksum(StrToHex(sComando)))

                If chkDebug.Checked Then
                    lvResultados.Items.Add(" > " & sComando)
                End If

                fichero.WriteLine(Now & " - LEER")
                fichero.WriteLine(" > " & StrToHex(sComando))

                ' The read command is sent only once. Each later record is awaited after the ACK
                ' that closes the previous iteration.
                puertoSerie.Write(sComando)

                ' A timed-out record does not end the loop. Whatever partial reply arrived is
                ' parsed and validated like any other, and the loop still runs iCantRegistros
                ' times unless an exception stops it.
                For i = 1 To iCantRegistros

                    sysTimeOut = (CInt(txtComTimeOut.Text) * 1000)
                    If sysTimeOut = 0 Then
                        ' Inside the record loop a zero timeout falls back to 200 ms rather than
                        ' 300 ms.
                        sysTimeOut = 200
                    End If
                    timerTimeOut.Enabled = True
                    Do While Rpta_serie.Length < iBufferInicial And sysTimeOut > 0
                        Application.DoEvents()
                    Loop
                    timerTimeOut.Enabled = False

                    If chkDebug.Checked Then
                        lvResultados.Items.Add(" < (hex) " & StrToHex(Rpta_serie))
                        lvResultados.Items.Add(" < (ascii) " & Rpta_serie)
                        lvResultados.Items.Add(" < (long) " & Rpta_serie.Length)
                    End If

                    fichero.WriteLine(" < " & StrToHex(Rpta_serie))

                    ' Mid(…, 2, iBufferInicial) drops the first character of the first reply. A
                    ' 19-character COM reply therefore becomes 18 characters and lines up with the
                    ' offsets that the later records use.
                    If i = 1 Then
                        Rpta_serie = Mid(Rpta_serie, 2, iBufferInicial)
                    End If

                    ' USB record layout: positions 2–5 hold the clock id, then two-digit fields at
                    ' 6, 8, 10 and 12, and positions 14–15 go into sTiempo.
                    If cbModelo.Text = "Rugby USB" Then
                        sNumReloj = Mid(Rpta_serie, 2, 4)
                        sFecha = Mid(Rpta_serie, 6, 2) & "/" & Mid(Rpta_serie, 8, 2) & "/" & Now.Year
                        sHora = Mid(Rpta_serie, 10, 2) & ":" & Mid(Rpta_serie, 12, 2)
                        sTiempo = Mid(Rpta_serie, 14, 2)
                    Else
                        ' The other model stores the id as five decimal digits, which are
                        ' converted to hex, so "00255" becomes "FF". Non-numeric text makes CInt
                        ' throw, and the inner Catch ends the download.
                        sNumReloj = Hex(CInt(Mid(Rpta_serie, 12, 5)))
                        sFecha = Mid(Rpta_serie, 6, 2) & "/" & Mid(Rpta_serie, 4, 2) & "/" & Now.Year
                        sHora = Mid(Rpta_serie, 8, 2) & ":" & Mid(Rpta_serie, 10, 2)
                        ' This model has no per-record value at these positions, so a fixed 30 is
                        ' reported in its place.
                        sTiempo = 30
                    End If

                    lvResultados.Items.Add(" = " & sNumReloj & " " & sFecha & " " & sHora & " " & Format(CInt(txtComNumero.Text), "00") & " " & sTiempo)
                    ' A record that fails validarFichada is still kept. Its line adds sActual and
                    ' the raw reply between *** markers, so it can be spotted in the file, and it
                    ' is counted in iCantErroneas.
                    If Not validarFichada(sNumReloj, sFecha, sHora, sTiempo, sActual) Then
                        If sysTimeOut <= 0 Then
                            lvResultados.Items.Add(" = Se supero timeout. Fichada erronea")
                        End If
                        oReporteLinea = " " & sNumReloj & " " & sFecha & " " & sHora & " " & Format(CInt(txtComNumero.Text), "00") & " " & sTiempo & " *** " & sActual & " *** " & Rpta_serie
                        iCantErroneas = iCantErroneas + 1
                        fichero.WriteLine(" => Se supero tiempo de espera. Fichada erronea< ")
                    Else
                        ' Only a single leading zero is added, so a three-character id such as
                        ' "1A3" becomes "01A3" and a two-character id stays shorter than four.
                        If sNumReloj.Length < 4 Then
                            sNumReloj = "0" & sNumReloj
                        End If
                        oReporteLinea = " " & sNumReloj & " " & sFecha & " " & sHora & " " & Format(CInt(txtComNumero.Text), "00") & " " & sTiempo
                        iCantCorrectas = iCantCorrectas + 1
                    End If
                    asReporte.Add(oReporteLinea)

                    ' From the second record on, replies carry no extra leading character, so the
                    ' expected length drops to 17 or 18.
                    If cbModelo.Text = "Rugby USB" Then
                        iBufferInicial = 17
                    Else
                        iBufferInicial = 18
                    End If
                    Rpta_serie = ""
                    ' iBuffer counts records that were fully handled and acknowledged. The
                    ' auto-erase step compares it with iCantRegistros to tell whether the download
                    ' was cut short.
                    iBuffer = i
                    If chkDebug.Checked Then
                        lvResultados.Items.Add(" > " & Chr(&H6))
                    End If

                    fichero.WriteLine(" > 06")
                    ' ACK (0x06) confirms the record and prompts the next one, including after the
                    ' last record.
                    sComando = Chr(&H6)
                    puertoSerie.Write(sComando)
                Next
            Catch ex As Exception
                lvResultados.Items.Add(" > Error descargando.")
                lvResultados.Items.Add(" > Error: " & ex.Message)
                ' i is the record number being processed when the exception occurred. Lines
                ' already collected in asReporte are still written at fFin.
                lvResultados.Items.Add(" > Descargadas " & i & " de " & iCantRegistros)
            End Try

            lvResultados.Items.Add("fin de lectura")
            lvResultados.Items.Add(" = Total: " & iCantRegistros & ", Correctas: " & iCantCorrectas & ", Erroneas: " & iCantErroneas)
' This point is reached after a normal download, a record timeout or an empty device. The output
' file is opened every time, even when asReporte is empty.
fFin:
            Try
                lvResultados.Items.Add("Escribiendo en BD y Archivo ...")
                ' The second argument is append, so append is the inverse of chkSobrescribir.
                ' Checked overwrites the file; unchecked adds to the end.
                swArchivo = New StreamWriter(txtComArchivo.Text, chkSobrescribir.Checked = False)
                For i = 0 To asReporte.Count - 1
                    swArchivo.WriteLine(asReporte(i))
                    ' Each line is written to the file first, then sent to fGrabarFichada. Only a
                    ' return value of 0 counts as saved, and a failure does not stop the file
                    ' loop.
                    If fGrabarFichada(oRegistrador.IDRegistrador, asReporte(i), False, oCNX) = 0 Then
                        iCantGrabadasBD = iCantGrabadasBD + 1
                    End If
                Next
                swArchivo.Close()
                lvResultados.Items.Add(" = Archivo generado con exito.")
                lvResultados.Items.Add(" = Fichadas grabadas en BD: " & iCantGrabadasBD)
            Catch ex As Exception
                lvResultados.Items.Add(" > Error al escribir salida.")
                lvResultados.Items.Add(" > Error: " & ex.Message)
            End Try

            lvResultados.Items.Add("Fin escritura.")

            ' Auto-erase asks the user before going on. A cut-short download needs a Yes to erase.
            ' A complete download with faulty records erases unless the user answers Yes to
            ' cancel.
            If chkBorrarAutomatico.Checked Then
                If iCantRegistros > iBuffer Then
                    If MessageBox.Show("Se corto la descarga de fichadas. Desea borrar de todos modos las fichadas del equipo?", "Borrar fichadas del registrador?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        GoTo fCerrar
                    End If
                Else
                    If iCantErroneas > 0 Then
                        If MessageBox.Show("El sistema esta por borrar el registrador pero hubieron fichadas erroneas las cuales fueron descargadas y marcadas en el archivo. Desea cancelar el borrado?", "Borrar fichadas del registrador?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                            GoTo fCerrar
                        End If
                    End If
                End If

                lvResultados.Items.Add("Borrando fichadas ...")
                If Me.cbModelo.Text = "Rugby COM" Then
                    pausa(1)
                End If
                ' The erase frame is sent only when the device reported records: USB uses command
                ' "1" and the other model uses "E" with command "2".
                If iCantRegistros > 0 Then
                    If Me.cbModelo.Text = "Rugby USB" Then
                        sComando = Chr("2") + Format(CInt(txtComNumero.Text), "00") + "1" + Chr("3")
                    Else
                        sComando = Chr("2") + "E" + txtComNumero.Text + "2" + Chr("3")
                    End If
                    sComando = sComando + hextostr(checksum(StrToHex(sComando)))

                    Rpta_serie = ""

                    If chkDebug.Checked Then
                        lvResultados.Items.Add(" > " & sComando)
                    End If

                    fichero.WriteLine(Now & " - BORRAR")
                    fichero.WriteLine(" > " & StrToHex(sComando))

                    puertoSerie.Encoding = System.Text.Encoding.GetEncoding(850)
                    puertoSerie.Write(sComando)
                    sysTimeOut = (CInt(txtComTimeOut.Text) * 1000)
                    If sysTimeOut = 0 Then
                        sysTimeOut = 300
                    End If
                    timerTimeOut.Enabled = True
                    ' One reply character is enough. Success requires that character to be exactly
                    ' ACK (0x06), and anything else or a timeout is reported as a failed erase.
                    Do While Rpta_serie.Length < 1 And sysTimeOut > 0
                        Application.DoEvents()
                    Loop
                    timerTimeOut.Enabled = False

                    If chkDebug.Checked Then
                        lvResultados.Items.Add(" < " & StrToHex(Rpta_serie))
                    End If
                    fichero.WriteLine(" < " & StrToHex(Rpta_serie))

                    If Rpta_serie = Chr(&H6) Then
                        lvResultados.Items.Add(" = Borrado exitoso.")
                    Else
                        lvResultados.Items.Add(" = no se pudo borrar el equipo.")
                    End If
                End If
                lvResultados.Items.Add(" = Equipo sin registros")
                lvResultados = fInterlinearLista(lvResultados, Color.LightYellow)
            End If

' A cancelled erase and an INI A or INI B timeout come here too, so the port and the log are
' closed and the read audited.
fCerrar:
            ' The port is closed and the audit is written on every path that reaches fCerrar,
            ' including INI timeouts and a declined erase. The totals record what was achieved,
            ' even if it is zero.
            puertoSerie.Close()

            oAuditoria = New Rugby.cAuditoria
            oAuditoria.Usuario = oUsuarioLogueado.id
            oAuditoria.Funcion = "Comunicacion"
            oAuditoria.Operacion = "Lectura"
            ' The audit text records the device, the read, correct, faulty and saved counts, and
            ' whether auto-erase was checked, not whether the erase succeeded.
            oAuditoria.Despues = "Eq " + oRegistrador.Descripcion & ", Total leidas: " & iCantRegistros & ", Correctas: " & iCantCorrectas & ", Erroneas: " & iCantErroneas & ", Grabadas: " & iCantGrabadasBD
            If chkBorrarAutomatico.Checked Then
                oAuditoria.Despues += ", Borrar S"
            Else
                oAuditoria.Despues += ", Borrar: N"
            End If
            oAuditoria.Antes = ""

            oAuditoria.Fecha = Now
            fGrabarAuditoria(oAuditoria, oCNX, "Com-Leer")


        Catch ex As Exception
            ' Any exception not caught by the inner blocks lands here, including one from the
            ' audit write. It is reported as a port that is missing or cannot be opened.
            puertoSerie.Close()
            MessageBox.Show("No existe o no se puede abrir el puerto serie seleccionado", "Error de puerto serie", MessageBoxButtons.OK, MessageBoxIcon.Error)
            lvResultados.Items.Add(" > Error: " & ex.Message)
        End Try

        ' The trace log is closed after the outer Try in both outcomes. The last list item is then
        ' scrolled into view.
        fichero.Close()
        lvResultados = fInterlinearLista(lvResultados, Color.LightYellow)
        lvResultados.Items(lvResultados.Items.Count - 1).EnsureVisible()
    End Sub

    ''' <summary>
    ''' Erases the records of the one device whose number is typed in, after a confirmation prompt.
    ''' It writes no trace log and no report file, only screen output and an audit entry.
    ''' </summary>
    Private Sub btnBorrar_Click(sender As System.Object, e As System.EventArgs) Handles btnBorrar.Click
        Dim oAuditoria As cAuditoria
        Dim sComando As String

        ' Solo borro 1 registrador. El usuario deberia volver a ejecutar
        ' el comando para borrar un 2do reloj

        If MessageBox.Show("Esta a punto de limpiar las fichadas del reloj, desea continuar?.", "CONFIRMACION", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        lvResultados.Columns.Clear()
        lvResultados.Columns.Add("  ", 250)

        sComando = ""

        lvResultados.Items.Clear()

        ' The port is opened with the same settings and the same 300 ms fallback as the download.
        Try
            If puertoSerie.IsOpen Then
                puertoSerie.Close()
            End If
            puertoSerie.PortName = cbComPuerto.Text
            puertoSerie.BaudRate = CInt(cbComVelocidad.Text)
            puertoSerie.ReadTimeout = (CInt(txtComTimeOut.Text) * 1000)
            If puertoSerie.ReadTimeout = 0 Then
                puertoSerie.ReadTimeout = 300
            End If
            puertoSerie.Open()
            lvResultados.Items.Add("Abriendo puerto OK")

            lvResultados.Items.Add("Enviando Borrado ...")

            If Me.cbModelo.Text = "Rugby USB" Then
                ' The frames are identical to the auto-erase in the download: USB sends the
                ' two-digit number and "1", and the other model sends "E", the number as typed,
                ' and "2".
                sComando = Chr(&H2) + Format(CInt(txtComNumero.Text), "00") + "1" + Chr(&H3)
            Else
                sComando = Chr(&H2) + "E" + txtComNumero.Text + "2" + Chr(&H3)
            End If
            sComando = sComando + hextostr(checksum(StrToHex(sComando)))
            Rpta_serie = ""

            If chkDebug.Checked Then
                lvResultados.Items.Add(" > " & sComando)
            End If

            puertoSerie.Encoding = System.Text.Encoding.GetEncoding(850)
            puertoSerie.Write(sComando)

            sysTimeOut = (CInt(txtComTimeOut.Text) * 1000)
            If sysTimeOut = 0 Then
                sysTimeOut = 300
            End If
            timerTimeOut.Enabled = True
            ' The handler waits for a single reply character, polled the same way as in the
            ' download.
            Do While Rpta_serie.Length < 1 And sysTimeOut > 0
                Application.DoEvents()
            Loop
            timerTimeOut.Enabled = False

            If chkDebug.Checked Then
                lvResultados.Items.Add(" < " & StrToHex(Rpta_serie))
            End If

            ' Only a reply that is exactly one ACK (0x06) counts as success. A timeout leaves
            ' Rpta_serie empty and falls to the failure message.
            If Rpta_serie = Chr(&H6) Then
                lvResultados.Items.Add("Borrado exitoso.")
            Else
                lvResultados.Items.Add("no se pudo borrar el equipo.")
            End If


            lvResultados = fInterlinearLista(lvResultados, Color.LightYellow)

            ' The port is closed before the audit is written, and the audit stores the same
            ' success test against Rpta_serie.
            puertoSerie.Close()

            oAuditoria = New Rugby.cAuditoria
            oAuditoria.Usuario = oUsuarioLogueado.id
            oAuditoria.Funcion = "Comunicacion"
            oAuditoria.Operacion = "Borrar"
            oAuditoria.Despues = "Eq:  " & oRegistrador.Descripcion & If(Rpta_serie = Chr(&H6), ", Borrado con exito", ", no se pudo borrar")
            oAuditoria.Antes = ""
            oAuditoria.Fecha = Now
            fGrabarAuditoria(oAuditoria, oCNX, "Com-Borrar")
        Catch ex As Exception
            puertoSerie.Close()
            MessageBox.Show("No existe o no se puede abrir el puerto serie seleccionado", "Error de puerto serie", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the date and time chosen in dtpComFecha to the device and reports whether the device
    ''' acknowledged it.
    ''' </summary>
    Private Sub btnFechaHora_Click(sender As System.Object, e As System.EventArgs) Handles btnFechaHora.Click
        Dim oAuditoria As cAuditoria
        Dim sFecha As String
        Dim sComando As String

        lvResultados.Columns.Clear()
        lvResultados.Columns.Add("  ", 250)

        sComando = ""
        lvResultados.Items.Clear()

        Try

            If puertoSerie.IsOpen Then
                puertoSerie.Close()
            End If
            puertoSerie.PortName = cbComPuerto.Text
            puertoSerie.BaudRate = CInt(cbComVelocidad.Text)
            puertoSerie.ReadTimeout = (CInt(txtComTimeOut.Text) * 1000)
            If puertoSerie.ReadTimeout = 0 Then
                puertoSerie.ReadTimeout = 300
            End If
            puertoSerie.Open()

            lvResultados.Items.Add("Abriendo puerto OK")
            lvResultados.Items.Add("Enviando fecha y hora ...")

            If Me.cbModelo.Text = "Rugby USB" Then
                ' USB payload: day, month, hour and minute as two digits each, then the weekday as
                ' a number (Sunday 0 to Saturday 6). For example, day 4 of month 11 at 09:07 on a
                ' Wednesday gives "041109073".
                sFecha = Format(dtpComFecha.Value.Day, "00") + Format(dtpComFecha.Value.Month, "00") + Format(dtpComFecha.Value.Hour, "00") + Format(dtpComFecha.Value.Minute, "00") & CInt(dtpComFecha.Value.DayOfWeek)
                sComando = Chr("2") + Format(CInt(txtComNumero.Text), "00") + "5" + sFecha + Chr("3")
            Else
                ' Other-model payload: the third and fourth digits of the four-digit year, then
                ' month, day, the weekday digit, hour and minute. It is sent with command "1"
                ' after "E" and the device number.
                sFecha = Mid(dtpComFecha.Value.Year.ToString, 3, 2) + Format(dtpComFecha.Value.Month, "00") + Format(dtpComFecha.Value.Day, "00") & CInt(dtpComFecha.Value.DayOfWeek) & Format(dtpComFecha.Value.Hour, "00") + Format(dtpComFecha.Value.Minute, "00")
                sComando = Chr("2") + "E" + txtComNumero.Text + "1" + sFecha + Chr("3")
            End If

            sComando = sComando + hextostr(checksum(StrToHex(sComando)))
            If chkDebug.Checked Then
                lvResultados.Items.Add(" > " & sComando)
            End If
            Rpta_serie = ""
            puertoSerie.Encoding = System.Text.Encoding.GetEncoding(850)
            puertoSerie.Write(sComando)

            sysTimeOut = (CInt(txtComTimeOut.Text) * 1000)
            If sysTimeOut = 0 Then
                sysTimeOut = 300
            End If
            timerTimeOut.Enabled = True
            ' One reply character decides the outcome, with the same wait and timeout fallback as
            ' the erase handler.
            Do While Rpta_serie.Length < 1 And sysTimeOut > 0
                Application.DoEvents()
            Loop
            timerTimeOut.Enabled = False

            If chkDebug.Checked Then
                lvResultados.Items.Add(" < " & StrToHex(Rpta_serie))
            End If

            ' As with the erase, only a lone ACK (0x06) counts as a successful update.
            If Rpta_serie = Chr(&H6) Then
                lvResultados.Items.Add("Actualizacion exitosa !")
            Else
                lvResultados.Items.Add("no se pudo actualizar.")
            End If

            lvResultados = fInterlinearLista(lvResultados, Color.LightYellow)

            puertoSerie.Close()

            oAuditoria = New Rugby.cAuditoria
            oAuditoria.Usuario = oUsuarioLogueado.id
            oAuditoria.Funcion = "Comunicacion"
            oAuditoria.Operacion = "Fecha y hora"
            ' The audit records the value sent from the picker, not a reading back from the
            ' device.
            oAuditoria.Despues = "Eq:  " & oRegistrador.Descripcion & ", Fcha enviada: " & dtpComFecha.Value
            oAuditoria.Antes = ""
            oAuditoria.Fecha = Now
            fGrabarAuditoria(oAuditoria, oCNX, "Com-FechaHora")
        Catch ex As Exception
            ' Every failure in this handler, including ones from formatting the payload or writing
            ' the audit, is shown as a serial port error.
            puertoSerie.Close()
            MessageBox.Show("No existe o no se puede abrir el puerto serie seleccionado", "Error de puerto serie", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
End Class
