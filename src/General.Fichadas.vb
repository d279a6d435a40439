' Fills WinForms ListViews with clock registrations, control-point devices and audit entries,
' parses raw clock-terminal lines of several layouts into cFichada records, inserts raw lines into
' the fichadas table, and looks up justifications and notifications. The ListView loaders run
' caller-supplied SQL on the shared module connection oCNX. The remaining database routines take
' an explicit connection. Every routine opens its connection only when it is closed and leaves it
' open afterwards. Errors are shown in a MessageBox or turned into return codes and flagged
' records, so callers do not receive exceptions from the guarded sections.
Partial Module General

    Public Sub pCargarRegistraciones(sSeleccion As String, bConTouch As Boolean, lvRegistraciones As ListView)

        Dim oCMD As New OleDb.OleDbCommand
        Dim oDr As OleDb.OleDbDataReader

        ' Columns are rebuilt on every call, before the Try, so the grid layout is reset even if
        ' the query later fails.
        lvRegistraciones.Columns.Clear()
        lvRegistraciones.Columns.Add("id", 40, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Fecha", 70, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Hora", 60, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Touch", 80, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Punto de control", 150, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Equipo Nro", 70, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Equipo Nombre", 150, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Tipo evento", 120, HorizontalAlignment.Left)

        lvRegistraciones.View = View.Details

        Try
            oCMD.CommandText = sSeleccion
            oCMD.Connection = oCNX
            ' The connection is opened only when closed and is never closed here, so later callers
            ' share the open oCNX.
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            lvRegistraciones.Items.Clear()

            oDr = oCMD.ExecuteReader

            Dim nCont As Integer = 0
            While oDr.Read

                Dim itmY As New ListViewItem

                ' The query must expose idfichada, fechatexto, horatexto, touch, numeroReloj and
                ' evento columns; a missing column makes the reader throw, which is caught below
                ' and shown as a message.
                itmY.Text = oDr("idfichada")
                ' fechatexto is stored as yyyymmdd and is shown as dd/mm/yyyy, e.g. "20211225"
                ' gives "25" & "/" & "12" & "/" & "2021" = "25/12/2021".
                itmY.SubItems.Add(Mid(oDr("fechatexto"), 7, 2) & "/" & Mid(oDr("fechatexto"), 5, 2) & "/" & Mid(oDr("fechatexto"), 1, 4))
                itmY.SubItems.Add(oDr("horatexto"))
                itmY.SubItems.Add(oDr("touch"))
                ' When bConTouch is True, the aliased columns t.descripcion and r.descripcion are
                ' never read and blank cells are added instead, so a query without those joins
                ' must be called with True.
                If bConTouch = False Then
                    itmY.SubItems.Add(oDr("t.descripcion"))
                Else
                    itmY.SubItems.Add("")
                End If
                itmY.SubItems.Add(oDr("numeroReloj"))
                If bConTouch = False Then
                    itmY.SubItems.Add(oDr("r.descripcion"))
                Else
                    itmY.SubItems.Add("")
                End If
                ' Only event 30 is labelled enabled; every other code, including 31, reads
                ' "inHabilitada", and 31 is additionally painted red in the last column (subitem
                ' 7).
                If oDr("evento") = 30 Then
                    itmY.SubItems.Add("Habilitada")
                Else
                    itmY.SubItems.Add("inHabilitada")
                End If
                If oDr("evento") = 31 Then
                    itmY.SubItems(7).ForeColor = Color.Red
                End If
                ' nCont is a zero-based row counter, so rows where fEsImpar returns true get a
                ' gray background on the item and each of its seven subitems.
                If fEsImpar(nCont) Then
                    itmY.BackColor = Color.LightGray
                    itmY.SubItems(1).BackColor = Color.LightGray
                    itmY.SubItems(2).BackColor = Color.LightGray
                    itmY.SubItems(3).BackColor = Color.LightGray
                    itmY.SubItems(4).BackColor = Color.LightGray
                    itmY.SubItems(5).BackColor = Color.LightGray
                    itmY.SubItems(6).BackColor = Color.LightGray
                    itmY.SubItems(7).BackColor = Color.LightGray


                End If


                lvRegistraciones.Items.Add(itmY)

                nCont += 1
            End While

            oDr.Close()

        Catch ex As Exception
            ' The reader is closed on failure so the shared connection can run the next command;
            ' rows added before the error stay in the list.
            If oDr IsNot Nothing Then oDr.Close()
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads touch devices from the caller's query into a three-column list (idTouch, descripcion,
    ''' numero), reusing oCNX and the same alternating gray striping as the registration list.
    ''' </summary>
    Public Sub pCargarTouchs(sSeleccion As String, lvTouchs As ListView)


        Dim oCMD As New OleDb.OleDbCommand

        Try

            lvTouchs.Columns.Clear()
            lvTouchs.Columns.Add("ID", 40, HorizontalAlignment.Left)
            lvTouchs.Columns.Add("Descripcion", 250, HorizontalAlignment.Left)
            lvTouchs.Columns.Add("Touch", 130, HorizontalAlignment.Left)

            lvTouchs.View = View.Details

            oCMD.CommandText = sSeleccion
            oCMD.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            lvTouchs.Items.Clear()

            Dim oDr As OleDb.OleDbDataReader
            oDr = oCMD.ExecuteReader

            Dim nCont As Integer = 0
            While oDr.Read

                Dim itmY As New ListViewItem

                itmY.Text = oDr("idTouch")
                itmY.SubItems.Add(oDr("descripcion"))
                itmY.SubItems.Add(oDr("numero"))

                If fEsImpar(nCont) Then
                    itmY.BackColor = Color.LightGray
                    itmY.SubItems(1).BackColor = Color.LightGray

                End If

                lvTouchs.Items.Add(itmY)

                nCont += 1
            End While

            oDr.Close()

        Catch ex As Exception
            ' The failing SQL text is appended to the message so the faulty query can be seen
            ' directly.
            MessageBox.Show(ex.Message & " cmd: " & sSeleccion, "Rutina Cargar Touchs", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Parses one raw space-separated registration line and inserts it into fichadas under idReloj.
    ''' It returns 0 on success, 1 if the insert step throws, and 2 if the line is too long.
    ''' </summary>
    Public Function fGrabarFichada(idReloj As Long, sFichada As String, controlDuplicado As Boolean, CNX As OleDb.OleDbConnection) As Integer

        Dim cRetorno As Integer
        Dim oCMD As New OleDb.OleDbCommand

        Dim sIDFichada As String = ""

        ' The first character of the line is dropped before any parsing. After that, the remaining
        ' text must be at most 27 characters long.
        sFichada = Mid(sFichada, 2, sFichada.Length)

        ' Example: "1234 25/12/2021 08:30 01 30" is 4+1+10+1+5+1+2+1+2 = 27 characters and is
        ' accepted, while anything longer returns 2 without touching the database.
        If sFichada.Length > 27 Then
            cRetorno = 2
        Else
            Dim sArray As String()

            ' Expected field order is touch, dd/mm/yyyy date, hh:mm time, reader number, event.
            ' Fewer than five fields, or a non-numeric hour, throws here, outside the Try, so the
            ' exception reaches the caller instead of producing a return code.
            sArray = Split(sFichada, " ")

            Dim sTouch As String = sArray(0)
            Dim sFecha As String = sArray(1)
            Dim sHora As String = sArray(2)
            Dim sLectora As String = sArray(3)
            Dim sEvento As String = sArray(4)

            ' Rebuilds the date as yyyymmdd, e.g. "25/12/2021" gives "2021" & "12" & "25" =
            ' "20211225", matching the fechaTexto format that pCargarRegistraciones splits back.
            sFecha = Mid(sFecha, 7, 4) & Mid(sFecha, 4, 2) & Mid(sFecha, 1, 2)
            ' Minutes since midnight, e.g. "08:30" gives 60*8+30 = 510, stored in horaMinutos
            ' alongside the original text.
            Dim nHoraMinutos As Integer = (60 * CInt(Mid(sHora, 1, 2))) + CInt(Mid(sHora, 4, 2))

            Try
                ' OleDb binds ? placeholders by position, so the AddWithValue calls must stay in
                ' the same order as the ? marks; their names are ignored.
                oCMD.CommandText = "INSERT INTO fichadas (idReloj, numeroReloj, fechaTexto, horaTexto, horaMinutos, touch, evento) " &
                                    "VALUES (" & idReloj & ", ?, ?, ?, " & nHoraMinutos & ", ?, ?)"
                oCMD.Parameters.AddWithValue("@numeroReloj", sLectora)
                oCMD.Parameters.AddWithValue("@fechaTexto", sFecha)
                oCMD.Parameters.AddWithValue("@horaTexto", sHora)
                oCMD.Parameters.AddWithValue("@touch", sTouch)
                oCMD.Parameters.AddWithValue("@evento", sEvento)
                oCMD.Connection = CNX
                If CNX.State = ConnectionState.Closed Then
                    CNX.Open()
                End If
                oCMD.ExecuteNonQuery()
            Catch ex As Exception
                ' Any failure, including opening the connection, becomes code 1 and leaves at
                ' once, skipping the success assignment below.
                cRetorno = 1
                fGrabarFichada = cRetorno
                Exit Function
            End Try

            cRetorno = 0

        End If

        fGrabarFichada = cRetorno

    End Function

    ''' <summary>
    ''' Converts one raw terminal line into a cFichada according to the layout letter sFormato (C,
    ''' X, P, 8, A, N or Z). On success id stays 0 and Fecha holds yyyymmdd. On failure id is -1 and
    ''' Fecha carries the error text, so callers must check id before using the fields.
    ''' </summary>
    Public Function fFormatearFichada(sFichada As String, sFormato As String) As cFichada

        Dim oRegistracion As New cFichada

        ' An unrecognized sFormato falls through every branch and returns this record with id 0
        ' and no other fields set.
        oRegistracion.id = 0

        Try

            ' Each branch first rejects lines shorter than its layout's minimum length, then
            ' checks that the date slice parses as a date, and only then fills the fields from
            ' fixed character positions, some given by shared position constants.
            If sFormato = "C" Then
                If sFichada.Length < 28 Then
                    oRegistracion.id = -1
                    oRegistracion.Fecha = "Longitud de registro incorrecta"
                Else

                    ' Ten characters from position 7 are tested with fValidarFecha before use, so
                    ' a garbled date yields "Fecha incorrecta" rather than a wrong yyyymmdd value.
                    oRegistracion.Fecha = Mid(sFichada, 7, 10)
                    If Not fValidarFecha(oRegistracion.Fecha) Then
                        oRegistracion.id = -1
                        oRegistracion.Fecha = "Fecha incorrecta"
                    Else

                        ' The validated text is reassembled as year, month, day into yyyymmdd,
                        ' with the day taken from position 7; FechaSTR keeps a dd/mm/yyyy display
                        ' copy.
                        oRegistracion.Fecha = Mid(sFichada, cptoAnticipada, 4) & Mid(sFichada, cptoPausa, 2) & Mid(sFichada, 7, 2)
                        oRegistracion.FechaSTR = Mid(sFichada, 7, 2) & "/" & Mid(sFichada, cptoPausa, 2) & "/" & Mid(sFichada, cptoAnticipada, 4)
                        oRegistracion.Numero = Mid(sFichada, 1, 5)
                        oRegistracion.Hora = fHoraStrInt(Mid(sFichada, cptoVTarde, 5))
                        oRegistracion.HoraSTR = Mid(sFichada, cptoVTarde, 5)
                        oRegistracion.Registrador = Mid(sFichada, cptoNocturnas, 2)
                        ' "N" marks the record's initial state and is set identically in each
                        ' parsing branch.
                        oRegistracion.Estado = "N"
                        oRegistracion.Evento = Mid(sFichada, 27, 2)

                    End If

                End If


            ElseIf sFormato = "X" Then

                If sFichada.Length < 25 Then
                    oRegistracion.id = -1
                    oRegistracion.Fecha = "Longitud de registro incorrecta"
                Else

                    oRegistracion.Fecha = Mid(sFichada, 7, 10)
                    If Not fValidarFecha(oRegistracion.Fecha) Then
                        oRegistracion.id = -1
                        oRegistracion.Fecha = "Fecha incorrecta"
                    Else

                        oRegistracion.Fecha = Mid(sFichada, cptoAnticipada, 4) & Mid(sFichada, cptoPausa, 2) & Mid(sFichada, 7, 2)
                        oRegistracion.Numero = Mid(sFichada, 1, 5)
                        oRegistracion.Hora = fHoraStrInt(Mid(sFichada, cptoVTarde, 5))
                        ' This layout carries no reader or event code, so the reader is fixed at
                        ' "01" and the event is set from tEO.
                        oRegistracion.Registrador = "01"
                        oRegistracion.Estado = "N"
                        oRegistracion.Evento = tEO

                    End If


                End If

            ElseIf sFormato = "P" Then
                ' Formato Pause con separadores de TAB
                ' 7144	2021-04-10 06:45:55	7144	6
                If sFichada.Length < 30 Then
                    oRegistracion.id = -1
                    oRegistracion.Fecha = "Longitud de registro incorrecta"
                Else
                    Try

                        Dim sCampos As String()

                        ' Tab-separated layout, e.g. "7144<TAB>2021-04-10 06:45:55<TAB>7144<TAB>6"
                        ' yields Numero "7144", Registrador "7144", Evento "6". This branch does
                        ' not call fValidarFecha.
                        sCampos = Split(sFichada, vbTab)

                        oRegistracion.Numero = Trim(sCampos(0))

                        Dim sTemp As String
                        ' From "2021-04-10 06:45:55" this builds sTemp "10/04/2021 06:45",
                        ' dropping the seconds, so it can be sliced the same way as the
                        ' fixed-width layouts.
                        sTemp = Mid(sCampos(1), 9, 2) & "/" & Mid(sCampos(1), 6, 2) & "/" & Mid(sCampos(1), 1, 4) & " " & Mid(sCampos(1), 12, 2) & ":" & Mid(sCampos(1), 15, 2)
                        ' Mid(sTemp,7,4) & Mid(sTemp,4,2) & Mid(sTemp,1,2) gives "2021" & "04" &
                        ' "10" = "20210410"; the time passed to fHoraStrInt is "06:45".
                        oRegistracion.Fecha = Mid(sTemp, 7, 4) & Mid(sTemp, 4, 2) & Mid(sTemp, 1, 2)
                        oRegistracion.FechaSTR = Mid(sCampos(1), 9, 2) & "/" & Mid(sCampos(1), 6, 2) & "/" & Mid(sCampos(1), 1, 4)
                        oRegistracion.Hora = fHoraStrInt(Mid(sTemp, 12, 5))
                        oRegistracion.HoraSTR = Mid(sCampos(1), 12, 2) & ":" & Mid(sCampos(1), 15, 2)
                        oRegistracion.Registrador = sCampos(2)
                        oRegistracion.Evento = sCampos(3)
                        oRegistracion.Estado = "N"
                    Catch ex As Exception
                        ' Fewer than four tab fields throws on the array index and is caught here,
                        ' so the record is flagged with id -1 and the exception text instead of
                        ' reaching the outer handler.
                        oRegistracion.id = -1
                        oRegistracion.Fecha = ex.Message
                    End Try
                End If

            ElseIf sFormato = "8" Then

                If sFichada.Length < 31 Then
                    oRegistracion.id = -1
                    oRegistracion.Fecha = "Longitud de registro incorrecta"
                Else

                    oRegistracion.Fecha = Mid(sFichada, cptoPausa, cptoPausa)
                    If Not fValidarFecha(oRegistracion.Fecha) Then
                        oRegistracion.id = -1
                        oRegistracion.Fecha = "Fecha incorrecta"
                    Else

                        oRegistracion.Fecha = Mid(sFichada, cptoReales, 4) & Mid(sFichada, cptoAnticipada, 2) & Mid(sFichada, cptoPausa, 2)
                        ' This layout uses an eight-character employee number, with the reader
                        ' code at positions 27–28 and the event code at 30–31.
                        oRegistracion.Numero = Mid(sFichada, 1, 8)
                        oRegistracion.Hora = fHoraStrInt(Mid(sFichada, cptoDFeriadoNoTrabajado, 5))
                        oRegistracion.Registrador = Mid(sFichada, 27, 2)
                        oRegistracion.Estado = "N"
                        oRegistracion.Evento = Mid(sFichada, 30, 2)
                    End If

                End If


            ElseIf sFormato = "A" Then
                ' Needs at least 33 characters because the event code is read from positions
                ' 32–33.
                If sFichada.Length < 33 Then
                    oRegistracion.id = -1
                    oRegistracion.Fecha = "Longitud de registro incorrecta"
                Else
                    oRegistracion.Fecha = Mid(sFichada, 12, cptoPausa)
                    If Not fValidarFecha(oRegistracion.Fecha) Then
                        oRegistracion.id = -1
                        oRegistracion.Fecha = "Fecha incorrecta"
                    Else

                        ' The day comes from position 12, which is also where the validated date
                        ' slice starts.
                        oRegistracion.Fecha = Mid(sFichada, cptoVTarde, 4) & Mid(sFichada, cptoPosibles, 2) & Mid(sFichada, 12, 2)
                        oRegistracion.Numero = Mid(sFichada, 1, cptoPausa)
                        oRegistracion.Hora = fHoraStrInt(Mid(sFichada, cptoPremio, 5))
                        oRegistracion.Registrador = Mid(sFichada, 29, 2)
                        oRegistracion.Estado = "N"
                        oRegistracion.Evento = Mid(sFichada, 32, 2)

                    End If
                End If
            ElseIf sFormato = "N" Then
                If sFichada.Length < 28 Then
                    oRegistracion.id = -1
                    oRegistracion.Fecha = "Longitud de registro incorrecta"
                Else

                    ' Eight characters from position 4 are validated; the stored Fecha is built by
                    ' prefixing tEO to the sliced parts.
                    oRegistracion.Fecha = Mid(sFichada, 4, 8)
                    If Not fValidarFecha(oRegistracion.Fecha) Then
                        oRegistracion.id = -1
                        oRegistracion.Fecha = "Fecha incorrecta"
                    Else
                        oRegistracion.Fecha = tEO & Mid(sFichada, cptoPausa, 2) & Mid(sFichada, 7, 2) & Mid(sFichada, 4, 2)
                        oRegistracion.Numero = Mid(sFichada, cptoVAnticipada, 8)
                        oRegistracion.Hora = fHoraStrInt(Mid(sFichada, cptoAnticipada, 5))
                        oRegistracion.Registrador = Mid(sFichada, cptoExtrasFeriadoNocturnas, 2)
                        oRegistracion.Estado = "N"
                        ' Position 28 selects the event: "E" maps to tEO and every other character
                        ' maps to "21".
                        If Mid(sFichada, 28, 1) = "E" Then
                            oRegistracion.Evento = tEO
                        Else
                            oRegistracion.Evento = "21"
                        End If
                    End If

                End If

            ElseIf sFormato = "Z" Then
                ' Formato ZK
                If sFichada.Length < 36 Then
                    oRegistracion.id = -1
                    oRegistracion.Fecha = "Longitud de registro incorrecta"
                Else

                    ' ZK layout: the date starts at position 6, and the final Fecha takes year
                    ' from 12, month from 9 and day from 6.
                    oRegistracion.Fecha = Mid(sFichada, 6, cptoPausa)
                    If Not fValidarFecha(oRegistracion.Fecha) Then
                        oRegistracion.id = -1
                        oRegistracion.Fecha = "Fecha incorrecta"
                    Else
                        oRegistracion.Fecha = Mid(sFichada, 12, 4) & Mid(sFichada, 9, 2) & Mid(sFichada, 6, 2)
                        ' The employee number and the reader are trimmed because this layout pads
                        ' them with spaces.
                        oRegistracion.Numero = Trim(Mid(sFichada, 1, 4))
                        oRegistracion.Hora = fHoraStrInt(Mid(sFichada, cptoDAusencia, 5))
                        oRegistracion.Registrador = Trim(Mid(sFichada, 26, cptoPausaExceso))
                        oRegistracion.Estado = "N"
                        oRegistracion.Evento = tEO
                    End If
                End If

            End If

            ' Records flagged with id -1 are still returned normally; only exceptions from the
            ' branches reach the handler below.
            fFormatearFichada = oRegistracion

        Catch ex As Exception
            ' On an unexpected error the record is returned with whatever fields were already set
            ' and id unchanged, which may still be 0, after a warning is shown.
            MessageBox.Show("Error al dar formato a la registracion. Error: " & ex.Message, "Rutina fFormatearFichada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            fFormatearFichada = oRegistracion
        End Try


    End Function

    Public Function fValidarFecha(sFecha As String) As Boolean

        Dim oFecha As Date

        Try
            ' CDate follows the current culture's date rules, so whether a dd/mm/yyyy slice is
            ' accepted depends on the machine's regional settings; any conversion exception gives
            ' False.
            oFecha = CDate(sFecha)
            fValidarFecha = True

        Catch ex As Exception
            fValidarFecha = False
        End Try


    End Function

    ''' <summary>
    ''' Looks up one justification either by id, when iID is greater than zero, or by exact
    ''' description otherwise. It always returns an object, which is left empty when nothing matches
    ''' or an error occurs.
    ''' </summary>
    Public Function fBuscarJustificacion(iID As Long, sDescripcion As String, CNX As OleDb.OleDbConnection) As cJustificacion

        Dim oJustificacion As New cJustificacion
        Dim oCMD As New OleDb.OleDbCommand
        Dim oDR As OleDb.OleDbDataReader

        Try
            oCMD.Connection = CNX
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            If iID > 0 Then
                oCMD.CommandText = "select * from justificaciones where idjustificacion = " & iID
            Else
                oCMD.CommandText = "select * from justificaciones where jus_descripcion = ?"
                ' The description path uses a positional parameter; the id path inserts the
                ' numeric id directly into the SQL text.
                oCMD.Parameters.AddWithValue("@jus_descripcion", sDescripcion)
            End If

            oDR = oCMD.ExecuteReader

            ' Every matching row overwrites the same object, so with duplicate descriptions the
            ' last row read wins.
            While oDR.Read

                oJustificacion.IDJustificacion = oDR("idjustificacion")
                oJustificacion.Codigo = oDR("jus_codigo")
                oJustificacion.Descripcion = oDR("jus_descripcion")
                oJustificacion.ExpoHoras = oDR("jus_exportacion_horas")
                oJustificacion.ExpoVeces = oDR("jus_exportacion_veces")
                oJustificacion.PagaHoras = oDR("jus_pagaHoras")
                oJustificacion.Premio = oDR("jus_premio")

            End While

            oDR.Close()

        Catch ex As Exception
            ' Errors are reported to the user and not rethrown; the returned object holds any
            ' fields copied before the failure.
            If oDR IsNot Nothing Then oDR.Close()
            MessageBox.Show("Error: " & ex.Message, "Error en la funcion fBuscarJustificacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return oJustificacion

    End Function

    ''' <summary>
    ''' Same lookup pattern as fBuscarJustificacion, applied to accesosnotificaciones: by id when
    ''' iID is greater than zero, otherwise by description, with the last matching row winning.
    ''' </summary>
    Public Function fBuscarNotificacion(iID As Long, sDescripcion As String, CNX As OleDb.OleDbConnection) As cNotificacion

        Dim oNotificacion As New cNotificacion
        Dim oCMD As New OleDb.OleDbCommand

        Try
            oCMD.Connection = CNX
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            If iID > 0 Then
                oCMD.CommandText = "select * from accesosnotificaciones where idnotificacion = " & iID
            Else
                oCMD.CommandText = "select * from accesosnotificaciones where not_descripcion = ?"
                oCMD.Parameters.AddWithValue("@not_descripcion", sDescripcion)
            End If

            Dim oDR As OleDb.OleDbDataReader

            oDR = oCMD.ExecuteReader

            While oDR.Read

                oNotificacion.idNotificacion = oDR("idNotificacion")
                oNotificacion.Codigo = oDR("not_codigo")
                oNotificacion.Descripcion = oDR("not_descripcion")
                oNotificacion.Activa = oDR("not_activa")
                oNotificacion.AvisoMail = oDR("not_mail")
                oNotificacion.AvisoPantalla = oDR("not_pantalla")
                oNotificacion.Dtno = oDR("not_dtno")
                oNotificacion.Evento = oDR("not_evento")
                oNotificacion.Persona = oDR("not_persona")
                oNotificacion.Registrador = oDR("not_registrador")
                oNotificacion.Rtte = oDR("not_rtte")

            End While

            oDR.Close()

        Catch ex As Exception
            ' On failure the message is shown and the object is returned with only the fields read
            ' so far.
            MessageBox.Show("Error: " & ex.Message, "Error en la funcion fBuscarNotificacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return oNotificacion

    End Function

    ''' <summary>
    ''' Loads audit entries from the caller's query into a six-column list showing date, user name,
    ''' function, operation, after value and before value, using the shared oCNX.
    ''' </summary>
    Public Sub pCargarListaAuditoria(sComando As String, lvAuditoria As ListView)

        Dim oCMD As New OleDb.OleDbCommand
        Dim oDR As OleDb.OleDbDataReader

        Try

            lvAuditoria.Columns.Clear()
            ' Clear removes items as well as columns, so the list starts empty before the columns
            ' are re-added.
            lvAuditoria.Clear()
            lvAuditoria.Columns.Add("Fecha", 95, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Usuario", 95, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Funcion", 90, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Operacion", 95, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Despues", 450, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Antes", 450, HorizontalAlignment.Left)


            oCMD.Connection = oCNX
            oCMD.CommandText = sComando
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            oDR = oCMD.ExecuteReader
            Dim nCont As Integer = 0

            While oDR.Read

                Dim itmY As New ListViewItem

                itmY.Text = Format(oDR("aud_fecha"), "dd/MM/yyyy HH:mm")
                ' Each row runs a second query on the same connection to resolve the user's
                ' "surname,name". The string concatenation operator is chosen by database type:
                ' "+" for bdSQL or bdACC, "||" for any other type.
                If oSistemaCFG.tipoBD = bdSQL Or oSistemaCFG.tipoBD = bdACC Then
                    itmY.SubItems.Add(fBuscarDescripcion("select apellido + ',' + nombre as descripcion from usuarios where idUsuario = " & oDR("aud_idusuario"), oCNX))
                Else
                    itmY.SubItems.Add(fBuscarDescripcion("select apellido || ', ' || nombre as descripcion from usuarios where idUsuario = " & oDR("aud_idusuario"), oCNX))

                End If
                itmY.SubItems.Add(oDR("aud_funcion"))
                itmY.SubItems.Add(oDR("aud_operacion"))
                itmY.SubItems.Add(oDR("aud_Despues"))
                itmY.SubItems.Add(oDR("aud_Antes"))

                ' Same zero-based striping as the other lists, applied to the item and all five
                ' subitems.
                If fEsImpar(nCont) Then
                    itmY.BackColor = Color.LightGray
                    itmY.SubItems(1).BackColor = Color.LightGray
                    itmY.SubItems(2).BackColor = Color.LightGray
                    itmY.SubItems(3).BackColor = Color.LightGray
                    itmY.SubItems(4).BackColor = Color.LightGray
                    itmY.SubItems(5).BackColor = Color.LightGray

                End If

                lvAuditoria.Items.Add(itmY)
                nCont += 1

            End While

            oDR.Close()

        Catch ex As Exception
            If oDR IsNot Nothing Then oDR.Close()
            ' The failing command text is included so the query that broke the load can be seen in
            ' the message.
            MessageBox.Show("Error en carga de lista auditoria. Error " & ex.Message & " CMD: " & oCMD.CommandText)
        End Try

    End Sub

End Module
