' Fills WinForms ListView controls from OleDb queries for access schedules, accesses,
' notifications, access profiles and registradores. It also checks whether a fichada has a
' duplicate and loads the huellas of a person. Each list loader takes or builds a SQL string,
' opens the connection only if it is closed, reads the rows through an OleDbDataReader and turns
' each row into a ListViewItem. The item's text is the row id and its subitems follow the column
' order set up at the start. The connection is left open afterwards, and errors are shown in a
' MessageBox instead of being rethrown, so callers get a partly filled list or a default result.
Imports System.Data.OleDb

Partial Module General

    ''' <summary>
    ''' Shows the access schedules returned by sComando in a twelve-column grid: id, code,
    ''' description, start and end time, and one S/N column for each weekday from Monday to Sunday.
    ''' The SQL must return every horacc_ column read below plus idHorario.
    ''' </summary>
    Public Sub pCargarListaHorariosAccesos(ByVal sComando As String, ByVal oLista As ListView)

        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim oItem As ListViewItem
        Dim nC As Integer

        ' The columns are rebuilt on every call so that the subitem order added in the loop always
        ' matches the headers, whatever the list showed before.
        oLista.Columns.Clear()

        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 55, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 185, HorizontalAlignment.Left)
        oLista.Columns.Add("Desde", 55, HorizontalAlignment.Left)
        oLista.Columns.Add("Hasta", 55, HorizontalAlignment.Left)
        oLista.Columns.Add("Lu", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Ma", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Mi", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Ju", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Vi", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Sa", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Do", 35, HorizontalAlignment.Left)

        ' Column headers and subitems are only visible in Details view.
        oLista.View = View.Details

        oCmd.CommandText = sComando
        oCmd.Connection = oCNX

        Try

            ' The shared connection is opened only when it is closed and is never closed here, so
            ' later calls reuse it.
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oDr = oCmd.ExecuteReader()
            ' Items are cleared only after ExecuteReader succeeds, so a failing query keeps the
            ' previous rows on screen under the new headers.
            oLista.Items.Clear()
            ' nC counts the rows added, starting at 0, and decides the gray shading below.
            nC = 0

            Do While oDr.Read()

                oItem = New ListViewItem
                oItem.Text = oDr("idHorario")

                If Not IsDBNull(oDr("horacc_codigo")) Then
                    oItem.SubItems.Add(oDr("horacc_codigo"))
                Else
                    oItem.SubItems.Add("")
                End If

                If Not IsDBNull(oDr("horacc_descripcion")) Then
                    oItem.SubItems.Add(oDr("horacc_descripcion"))
                Else
                    oItem.SubItems.Add("")
                End If

                ' Start and end times are stored as integers and formatted with
                ' Funciones.fHoraIntStr; a null shows as 00:00 rather than an empty cell.
                If Not IsDBNull(oDr("horacc_desde")) Then
                    oItem.SubItems.Add(Funciones.fHoraIntStr(oDr("horacc_desde")))
                Else
                    oItem.SubItems.Add("00:00")
                End If

                If Not IsDBNull(oDr("horacc_hasta")) Then
                    oItem.SubItems.Add(Funciones.fHoraIntStr(oDr("horacc_hasta")))
                Else
                    oItem.SubItems.Add("00:00")
                End If

                ' Any value that does not compare equal to True shows as N, so only a set flag
                ' gives S.
                If oDr("horacc_lunes") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                If oDr("horacc_martes") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                If oDr("horacc_miercoles") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                If oDr("horacc_jueves") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                If oDr("horacc_viernes") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                If oDr("horacc_sabado") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                If oDr("horacc_domingo") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                ' Rows for which Funciones.fEsImpar(nC) is true get a light gray background. The
                ' item and each subitem are colored one by one because a subitem keeps its own
                ' BackColor.
                If Funciones.fEsImpar(nC) Then
                    oItem.BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(1).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(2).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(3).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(4).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(5).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(6).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(7).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(8).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(9).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(cptoPausa).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(cptoPausaExceso).BackColor = System.Drawing.Color.LightGray
                End If

                oLista.Items.Add(oItem)
                nC = nC + 1

            Loop

            oDr.Close()

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try


    End Sub


    ''' <summary>
    ''' Shows accesses in three columns (id, code, description) from the SQL in sSeleccion, which
    ''' must return idacceso, acc_codigo and acc_descripcion.
    ''' </summary>
    Public Sub pCargarListaAccesos(ByVal sSeleccion As String, ByVal oLista As ListView)

        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim nC As Integer
        Dim oItem As ListViewItem

        oLista.Columns.Clear()

        oLista.Columns.Add("Id", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 80, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 300, HorizontalAlignment.Left)

        oLista.View = View.Details

        oCmd.CommandText = sSeleccion
        oCmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oDr = oCmd.ExecuteReader()
            ' As in the schedule loader, the old items survive if the query fails, because
            ' clearing happens after the reader opens.
            oLista.Items.Clear()
            nC = 0

            Do While oDr.Read()

                oItem = New ListViewItem
                oItem.Text = oDr("idacceso")

                If Not IsDBNull(oDr("acc_codigo")) Then
                    oItem.SubItems.Add(oDr("acc_codigo"))
                Else
                    oItem.SubItems.Add("")
                End If

                If Not IsDBNull(oDr("acc_descripcion")) Then
                    oItem.SubItems.Add(oDr("acc_descripcion"))
                Else
                    oItem.SubItems.Add("")
                End If

                ' Only the two subitems that exist here are shaded; indexes past 2 would throw for
                ' this column set.
                If Funciones.fEsImpar(nC) Then
                    oItem.BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(1).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(2).BackColor = System.Drawing.Color.LightGray
                End If

                oLista.Items.Add(oItem)
                nC = nC + 1

            Loop

            oDr.Close()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Rutina pCargarAccesos")

        End Try

    End Sub

    ''' <summary>
    ''' Shows notifications with id, code, description and two S/N columns that record whether the
    ''' notification goes by mail or to the screen.
    ''' </summary>
    Public Sub pCargarListaNotificaciones(ByVal sSeleccion As String, ByVal oLista As ListView)

        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim nC As Integer
        Dim oItem As ListViewItem

        oLista.Columns.Clear()

        oLista.Columns.Add("Id", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 80, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 300, HorizontalAlignment.Left)
        oLista.Columns.Add("Mail", 300, HorizontalAlignment.Left)
        oLista.Columns.Add("Pantalla", 300, HorizontalAlignment.Left)

        oLista.View = View.Details

        oCmd.CommandText = sSeleccion
        oCmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oDr = oCmd.ExecuteReader()
            oLista.Items.Clear()
            nC = 0

            Do While oDr.Read()

                oItem = New ListViewItem
                oItem.Text = oDr("idnotificacion")

                If Not IsDBNull(oDr("not_codigo")) Then
                    oItem.SubItems.Add(oDr("not_codigo"))
                Else
                    oItem.SubItems.Add("")
                End If

                If Not IsDBNull(oDr("not_descripcion")) Then
                    oItem.SubItems.Add(oDr("not_descripcion"))
                Else
                    oItem.SubItems.Add("")
                End If

                ' not_mail and not_pantalla are read as booleans; anything not equal to True shows
                ' as N.
                If oDr("not_mail") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                If oDr("not_pantalla") = True Then
                    oItem.SubItems.Add("S")
                Else
                    oItem.SubItems.Add("N")
                End If

                ' Subitems 1 to 4 match the five columns added above; the loop adds exactly four
                ' subitems per row.
                If Funciones.fEsImpar(nC) Then
                    oItem.BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(1).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(2).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(3).BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(4).BackColor = System.Drawing.Color.LightGray
                End If

                oLista.Items.Add(oItem)
                nC = nC + 1

            Loop

            oDr.Close()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Rutina pCargarListaNOtificaciones")

        End Try

    End Sub

    ''' <summary>
    ''' Shows access profiles in two columns, id and description; unlike the other loaders there is
    ''' no code column.
    ''' </summary>
    Public Sub pCargarListaPerfilesAccesos(ByVal sSeleccion As String, ByVal oLista As ListView)

        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim nC As Integer
        Dim oItem As ListViewItem

        oLista.Columns.Clear()

        oLista.Columns.Add("Id", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 300, HorizontalAlignment.Left)

        oLista.View = View.Details

        oCmd.CommandText = sSeleccion
        oCmd.Connection = oCNX

        Try

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oDr = oCmd.ExecuteReader()
            oLista.Items.Clear()
            nC = 0

            Do While oDr.Read()

                oItem = New ListViewItem
                oItem.Text = oDr("idperfil")

                If Not IsDBNull(oDr("per_descripcion")) Then
                    oItem.SubItems.Add(oDr("per_descripcion"))
                Else
                    oItem.SubItems.Add("")
                End If

                If Funciones.fEsImpar(nC) Then
                    oItem.BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(1).BackColor = System.Drawing.Color.LightGray
                End If

                oLista.Items.Add(oItem)
                nC = nC + 1

            Loop

            oDr.Close()

        Catch ex As Exception

            ' The caption names the routine so the user can tell which loader failed.
            MessageBox.Show("Se ha producido el error: " & ex.Message, "Rutina pCargarListaPerfilesAcceso", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Loads registradores into a list whose columns the caller must already have set up, because
    ''' no columns are created here; the SQL must return idreloj and rel_Descripcion.
    ''' </summary>
    Public Sub pCargarListaRegistradoresDwn(ByVal sComando As String, ByVal vLista As ListView)

        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim oItem As ListViewItem
        Dim nCont As Integer

        ' The list is cleared before the query runs, so on failure it stays empty instead of
        ' showing stale rows.
        vLista.Items.Clear()

        Try

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oCmd.Connection = oCNX
            oCmd.CommandText = sComando

            oDr = oCmd.ExecuteReader()

            Do While oDr.Read()
                ' DoEvents runs once per row so the window keeps repainting and handling input
                ' during a long read.
                Application.DoEvents()

                oItem = New ListViewItem
                oItem.Text = oDr("idreloj").ToString
                ' A null rel_Descripcion is shown as "".
                oItem.SubItems.Add(oDr("rel_Descripcion").ToString)

                ' nCont is not set explicitly; a VB Integer local starts at 0, so the first row is
                ' counted as 0 like in the other loaders.
                If Funciones.fEsImpar(nCont) Then
                    oItem.BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(1).BackColor = System.Drawing.Color.LightGray
                End If

                vLista.Items.Add(oItem)
                nCont = nCont + 1

            Loop

            oDr.Close()

        Catch ex As Exception

            ' The reader is closed here only if ExecuteReader got far enough to assign it.
            If oDr IsNot Nothing Then oDr.Close()
            MessageBox.Show("Se ha producido el error: " & ex.Message & " CMD: " & sComando & _
                            ". Contacte al administrador del sistema o a su proveedor", "Rutina: pCargarListaRegistradoresDwn", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Lists the registradores of models 4, 5 or 6 that can be linked to an access. The columns
    ''' must already exist in lvLista.
    ''' </summary>
    Public Sub pCargarRegistradoresDisponibles(ByVal oacceso As cAcceso, ByVal lvLista As ListView, ByVal bNuevo As Boolean)

        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim nC As Integer
        Dim oItem As ListViewItem

        Try

            ' For an existing access, registradores already linked to oacceso.idAcceso in
            ' rel_acceso_registradores are left out. For a new access no links can exist yet, so
            ' all matching models are listed.
            If Not bNuevo Then
                oCmd.CommandText = "select * from registradores where (rel_modelo = '4' or rel_modelo =  '5' or rel_modelo = '6') and not idreloj in " & _
                                   "(select idReloj from rel_acceso_registradores where idacceso = " & oacceso.idAcceso & ")"
            Else
                oCmd.CommandText = "select * from registradores where (rel_modelo = '4' or rel_modelo =  '5' or rel_modelo = '6')"
            End If

            oCmd.Connection = oCNX

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            lvLista.Items.Clear()

            oDr = oCmd.ExecuteReader()
            nC = 0

            Do While oDr.Read()

                oItem = New ListViewItem
                oItem.Text = oDr("idreloj")

                If Not IsDBNull(oDr("rel_descripcion")) Then
                    oItem.SubItems.Add(oDr("rel_descripcion"))
                Else
                    oItem.SubItems.Add("")
                End If

                If Funciones.fEsImpar(nC) Then
                    oItem.BackColor = System.Drawing.Color.LightGray
                    oItem.SubItems(1).BackColor = System.Drawing.Color.LightGray
                End If

                lvLista.Items.Add(oItem)
                nC = nC + 1

            Loop

            oDr.Close()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Rutina pCargarRegistradoresDisponibles", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A second box shows the SQL that was built, which helps trace which branch ran.
            MessageBox.Show(oCmd.CommandText)

        End Try

    End Sub

    ''' <summary>
    ''' Returns True when fichadas already has a record with the same number and reloj inside a
    ''' window of oComunicacionCFG.MinutosDuplicado minutes ending at this fichada's time. On a
    ''' match it overwrites oFichada.Fecha with the found id, so callers must not reuse Fecha as a
    ''' date after a True result.
    ''' </summary>
    Public Function fControlFichadaDuplicada(ByVal oFichada As cFichada, oCNX As System.Data.OleDb.OleDbConnection) As Boolean

        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim bExiste As Boolean
        Dim sFecha As String
        Dim sFechaDesdeReferencia As String
        Dim sHoraDesdeReferencia As String

        Dim sHoraFichada As String

        bExiste = False
        sFecha = oFichada.Fecha
        sHoraFichada = Funciones.fHoraIntStr(oFichada.Hora)
        ' Fecha is read as yyyyMMdd and rebuilt as dd/MM/yyyy HH:mm:00, the text form passed to
        ' Funciones.fCalcularFechaHoraDesdeStr.
        sFechaDesdeReferencia = Mid(oFichada.Fecha, 7, 2) & "/" & Mid(oFichada.Fecha, 5, 2) & "/" & Mid(oFichada.Fecha, 1, 4) & " " & sHoraFichada & ":00"

        sFechaDesdeReferencia = Funciones.fCalcularFechaHoraDesdeStr(sFechaDesdeReferencia, oComunicacionCFG.MinutosDuplicado)

        ' The result is cut back apart: characters 12-16 give HH:mm, converted back to the integer
        ' hour form, and the date is put back into yyyyMMdd order.
        sHoraDesdeReferencia = CStr(Funciones.fHoraStrInt(Mid(sFechaDesdeReferencia, 12, 5)))
        sFechaDesdeReferencia = Mid(sFechaDesdeReferencia, 7, 4) & Mid(sFechaDesdeReferencia, 4, 2) & Mid(sFechaDesdeReferencia, 1, 2)

        Try

            oCmd.Connection = oCNX

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            ' Both values are fixed-width yyyyMMdd strings, so a string comparison orders them as
            ' dates. For example, a fichada at 00:05 with a 10-minute window gives a reference of
            ' 23:55 on the previous day, so this branch runs.
            If sFechaDesdeReferencia < sFecha Then
                ' When the window crosses midnight, the query joins two ranges: reference time up
                ' to 1440 on the reference day, and 0 up to the fichada's hour on its own day.
                oCmd.CommandText = "select * from fichadas where ((fichada_fecha = ? and fichada_hora >= " & sHoraDesdeReferencia & " and " & _
                                " fichada_hora <= 1440 ) or (fichada_fecha = ? and fichada_hora <= " & oFichada.Hora & " and " & _
                                " fichada_hora >= 0)) and fichada_numero = ? and fichada_idreloj = " & oFichada.idReloj
                ' OleDb binds the ? markers by position, not by name, so these parameters must be
                ' added in the same order as the markers in the text: reference date, fichada
                ' date, number.
                oCmd.Parameters.AddWithValue("@fechadesde", If(sFechaDesdeReferencia, ""))
                oCmd.Parameters.AddWithValue("@fecha", If(sFecha, ""))
                oCmd.Parameters.AddWithValue("@numero", If(oFichada.Numero, ""))
            Else
                ' If the window stays within one day, a single range on the fichada's date covers
                ' it, and only two positional parameters are needed.
                oCmd.CommandText = "select * from fichadas where fichada_fecha = ? and fichada_hora >= " & sHoraDesdeReferencia & _
                    " and fichada_hora <= " & oFichada.Hora & " and fichada_numero = ? and fichada_idreloj = " & oFichada.idReloj
                oCmd.Parameters.AddWithValue("@fecha", If(sFecha, ""))
                oCmd.Parameters.AddWithValue("@numero", If(oFichada.Numero, ""))
            End If


            oDr = oCmd.ExecuteReader()

            Do While oDr.Read

                bExiste = True
                ' Every matching row overwrites Fecha, so after the loop it holds the id of the
                ' last row read.
                oFichada.Fecha = "idFIc: " & oDr("idfichada")

            Loop

            oDr.Close()

        Catch ex As Exception

            MessageBox.Show("Error: " & ex.Message & ". cmd: " & oCmd.CommandText, "Rutina fControlFichadaDuplicada")

        End Try


        ' If an error occurs before any row matches, False is returned, so a failed check looks
        ' the same as no duplicate.
        Return bExiste

    End Function

    ''' <summary>
    ''' Reads every huella stored for person ID into a new list. The list is created before the Try,
    ''' so the caller always gets a list, which is empty when there are no rows or the query fails
    ''' early.
    ''' </summary>
    Public Function fBuscarHuellas(ByVal ID As Long, oCNX As OleDbConnection) As List(Of cHuella)

        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader

        Dim oHue As cHuella
        Dim oColHue As New List(Of cHuella)

        Try

            oCmd.Connection = oCNX

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oCmd.CommandText = "select * from huellas where idpersona = " & ID
            oDr = oCmd.ExecuteReader()

            Do While oDr.Read()
                oHue = New cHuella
                ' hue_dedo and hue_tmp are converted without a null check, while hue_tamano is
                ' optional and left at the cHuella default when null.
                oHue.Dedo = CInt(oDr("hue_dedo"))
                oHue.Tmp = CStr(oDr("hue_tmp"))
                If Not IsDBNull(oDr("hue_tamano")) Then oHue.Tamano = CInt(oDr("hue_tamano"))
                oColHue.Add(oHue)
            Loop

            oDr.Close()

        Catch ex As Exception

            MessageBox.Show("Se ha producido el error: " & ex.Message & ". cmd: " & oCmd.CommandText, "Rutnia fBuscarHuella", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return oColHue

    End Function

End Module
