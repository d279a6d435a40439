' Holds the database routines that fill ListViews and that add, edit and look up records for
' justificaciones, novedades, touchs, serenos, recorridos and rondas, all through OleDb commands
' on a connection that is opened when found closed and then left open. Most add routines first
' search for a duplicate by description, code, name or document, then insert, then write the new
' row's ID back into the object passed in, so callers read the ID from that object after a 0
' result. Text values are bound as positional "?" parameters through pFijarParametros, while IDs
' and numeric fields are concatenated into the SQL text. Add and edit routines return 0 on
' success, a duplicate code when a check finds a match, or eDESCONOCIDO after showing the error in
' a MessageBox.
Imports System.Data.OleDb
Imports System.Management
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Partial Module General

    ' Carga los valores de texto como parametros del comando, en el orden de los "?"
    Private Sub pFijarParametros(ByVal ocmd As OleDbCommand, ByVal ParamArray aValores() As String)
        ' Clearing first lets one command be reused for its select, insert and read-back steps
        ' without carrying old values; OleDb ignores the "?" names and binds by position, so the
        ' values must come in the same order as the placeholders in the SQL text.
        ocmd.Parameters.Clear()
        For Each sValor As String In aValores
            ' A Nothing value is bound as an empty string, never as DBNull. Because the ParamArray
            ' is typed String, every argument is converted to text before it reaches the command.
            ocmd.Parameters.AddWithValue("?", If(sValor, ""))
        Next
    End Sub

    ''' <summary>
    ''' Runs the caller's SELECT on the shared oCNX and rebuilds the list with seven fixed columns,
    ''' so the query must return idjustificacion and the six jus_ fields read below. The columns are
    ''' rebuilt on every call, so a second call replaces the first layout instead of adding to it.
    ''' </summary>
    Public Sub pCargarJustificaciones(ByVal sSeleccion As String, ByVal oLista As ListView)
        Dim oCmd As New OleDbCommand

        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 60, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 150, HorizontalAlignment.Left)
        oLista.Columns.Add("Justifica Hs.", 75, HorizontalAlignment.Left)
        oLista.Columns.Add("Exp. Horas", 90, HorizontalAlignment.Left)
        oLista.Columns.Add("Exp. Veces", 90, HorizontalAlignment.Left)
        oLista.Columns.Add("Premio", 50, HorizontalAlignment.Left)
        oLista.View = View.Details

        ' The command runs on the module-level oCNX, not a connection passed in, and the
        ' connection stays open when the routine ends.
        oCmd.CommandText = sSeleccion
        oCmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            Dim oReader As OleDbDataReader = oCmd.ExecuteReader
            ' Items are cleared only after the reader opens, so a query that fails keeps the
            ' previous rows on screen.
            oLista.Items.Clear()
            Dim oItem As ListViewItem
            Dim I As Integer = 0
            While oReader.Read
                oItem = New ListViewItem

                ' idjustificacion is read with no DBNull check, so the query must never return a
                ' null ID.
                oItem.Text = oReader.Item("idjustificacion")

                ' Each branch adds exactly one subitem, so every item ends with six subitems in
                ' column order; the color indexes 1 to 6 below depend on this.
                If Not IsDBNull(oReader.Item("jus_codigo")) Then
                    oItem.SubItems.Add(oReader.Item("jus_codigo"))
                Else : oItem.SubItems.Add("")
                End If
                If Not IsDBNull(oReader.Item("jus_descripcion")) Then
                    oItem.SubItems.Add(oReader.Item("jus_descripcion"))
                Else : oItem.SubItems.Add("")
                End If
                If Not IsDBNull(oReader.Item("jus_pagahoras")) Then
                    oItem.SubItems.Add(oReader.Item("jus_pagahoras"))
                Else : oItem.SubItems.Add("")
                End If
                If Not IsDBNull(oReader.Item("jus_exportacion_horas")) Then
                    oItem.SubItems.Add(oReader.Item("jus_exportacion_horas"))
                Else : oItem.SubItems.Add("")
                End If
                If Not IsDBNull(oReader.Item("jus_exportacion_veces")) Then
                    oItem.SubItems.Add(oReader.Item("jus_exportacion_veces"))
                Else : oItem.SubItems.Add("")
                End If
                ' A null premio is shown as "0" rather than blank, unlike the other five columns.
                If Not IsDBNull(oReader.Item("jus_premio")) Then
                    oItem.SubItems.Add(oReader.Item("jus_premio"))
                Else : oItem.SubItems.Add("0")
                End If

                If fEsImpar(I) Then
                    oItem.BackColor = Color.LightGray
                    oItem.SubItems(1).BackColor = Color.LightGray
                    oItem.SubItems(2).BackColor = Color.LightGray
                    oItem.SubItems(3).BackColor = Color.LightGray
                    oItem.SubItems(4).BackColor = Color.LightGray
                    oItem.SubItems(5).BackColor = Color.LightGray
                    oItem.SubItems(6).BackColor = Color.LightGray
                End If

                oLista.Items.Add(oItem)
                I += 1
            End While
            oReader.Close()
        Catch ex As Exception
            ' Only the message is shown; rows added before the error stay in the list.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the list with only the "descripcion" column of each row; it sets Details view but adds
    ''' no columns, so the caller defines the columns. Unlike pCargarJustificaciones it takes its
    ''' connection as an argument.
    ''' </summary>
    Public Sub pCargarListView(ByVal sSeleccion As String, ByVal lvLista As ListView, ByVal cnx As OleDbConnection)
        Dim oCmd As New OleDbCommand
        Dim oReader As OleDbDataReader

        lvLista.View = View.Details
        lvLista.Items.Clear()

        Try
            oCmd.CommandText = sSeleccion
            oCmd.Connection = cnx
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If

            oReader = oCmd.ExecuteReader
            While oReader.Read
                lvLista.Items.Add(oReader.Item("descripcion"))
            End While
            oReader.Close()

        Catch ex As Exception
            ' The message includes the failed SQL text so the caller's query can be found from the
            ' error dialog.
            MessageBox.Show("Error: " & ex.Message & ". cmd= " & oCmd.CommandText, "Rutina pCargarListView", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Adds a justificación only when neither its code nor its description exists yet; on success
    ''' it returns 0 and stores the new idjustificacion in oJustificacion.IDJustificacion.
    ''' </summary>
    Function fAltaJustificacion(ByVal CNX As OleDbConnection, ByVal oJustificacion As cJustificacion) As Integer
        Dim ocmd As New OleDbCommand
        Dim oReader As OleDbDataReader
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        ' bAlta starts True and either duplicate loop can turn it False, which skips the insert
        ' and keeps the code set by that loop.
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            ' Any row with the same code, even one, blocks the insert; the loop reads every match
            ' but only the fact that one exists matters.
            ocmd.CommandText = "select * from justificaciones where jus_codigo = ?"
            pFijarParametros(ocmd, oJustificacion.Codigo)
            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                ' Codes returned to the caller: eCODIGO when the code is taken, eDES when the
                ' description is taken. If both are taken, the description check runs later and
                ' eDES wins. With no duplicates iRes keeps its default of 0.
                iRes = eCODIGO
                bAlta = False
            Loop
            oReader.Close()

            ' Verificar La Descripcion NO puede ser duplicado 
            ocmd.CommandText = "select * from justificaciones where jus_descripcion  = ?"
            pFijarParametros(ocmd, oJustificacion.Descripcion)
            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                iRes = eDES
                bAlta = False
            Loop
            oReader.Close()


            If bAlta Then
                ' Premio is concatenated into the SQL text, so only five "?" remain, matching the
                ' five values in the next call in column order: code, description, export hours,
                ' export times, pays hours.
                ocmd.CommandText = "insert into justificaciones " & _
                                   "(jus_codigo, jus_descripcion, jus_exportacion_horas, " & _
                                   " jus_exportacion_veces, jus_pagahoras, jus_premio) " & _
                                   "values (?, ?, ?, ?, ?, " & _
                                    oJustificacion.Premio & ")"
                pFijarParametros(ocmd, oJustificacion.Codigo, oJustificacion.Descripcion, oJustificacion.ExpoHoras, _
                                 oJustificacion.ExpoVeces, oJustificacion.PagaHoras)
                ocmd.ExecuteNonQuery()
                ' Resetting to 0 here is the success value returned at the end.
                iRes = 0
                ' The new ID is read back by code; since the code was just checked as free, the
                ' matching row is the one inserted, and if several matched the last row read would
                ' win.
                ocmd.CommandText = "select * from justificaciones where jus_codigo = ?"
                pFijarParametros(ocmd, oJustificacion.Codigo)
                oReader = ocmd.ExecuteReader
                Do While oReader.Read()
                    oJustificacion.IDJustificacion = oReader.Item("idjustificacion")
                Loop
                oReader.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Any failure in the checks, insert or read-back returns eDESCONOCIDO, even if the
            ' insert itself already ran.
            Return eDESCONOCIDO
        End Try
        Return iRes
    End Function


    ''' <summary>
    ''' Inserts a novedad with no duplicate check, since bAlta is never set False, and stores the
    ''' highest idnovedad in oNovedad.IDNovedad as its new ID.
    ''' </summary>
    Function fAltaNovedad(ByVal CNX As OleDbConnection, ByVal oNovedad As cNovedad) As Integer
        Dim ocmd As New OleDbCommand
        Dim oReader As OleDbDataReader
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            If bAlta Then
                ' Horario and Justificacion go into the SQL text, leaving ten "?": seven before
                ' them and three after. The ten values below follow the column list: description,
                ' desde, hasta, the two date strings, tipo, afecta, then paga normales, paga
                ' extras and cruce de día.
                ocmd.CommandText = "insert into novedades " & _
                                   "(nov_descripcion, nov_desde, nov_hasta, " & _
                                   "nov_desdestr, nov_hastastr, " & _
                                   "nov_tipo, nov_afecta, " & _
                                   "nov_horario, nov_justificacion, " & _
                                   " nov_fer_paga_normales, nov_fer_paga_extras, nov_fer_cruce_dia) " & _
                                   " values (?, ?, ?, ?, ?, ?, ?, " & _
                                    oNovedad.Horario & "," & _
                                    oNovedad.Justificacion & ", ?, ?, ?)"
                pFijarParametros(ocmd, oNovedad.Descripcion, oNovedad.Desde, oNovedad.Hasta, _
                                 oNovedad.DesdeStr, oNovedad.HastaStr, oNovedad.Tipo, oNovedad.Afecta, _
                                 oNovedad.FeriadoPagaNormales, oNovedad.FeriadoPagaExtras, oNovedad.FeriadoCruzaDia)
                ocmd.ExecuteNonQuery()
                iRes = 0

                ' The new ID is taken as the highest idnovedad in the table after the insert.
                ocmd.CommandText = "select max(idnovedad) as ID from novedades "
                ' The max query has no "?", so the ten insert values are cleared before it runs.
                ocmd.Parameters.Clear()
                oReader = ocmd.ExecuteReader
                Do While oReader.Read()
                    oNovedad.IDNovedad = oReader.Item("ID")
                Loop
                oReader.Close()
            End If

        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message)
        End Try
        Return iRes
    End Function

    ''' <summary>
    ''' Updates every field of the novedad whose idnovedad equals oNovedad.IDNovedad, which is
    ''' concatenated into the WHERE clause. It returns 0 after any update that does not throw,
    ''' including one that changes no row.
    ''' </summary>
    Function fEditarNovedad(ByVal CNX As OleDbConnection, ByVal oNovedad As cNovedad) As Integer
        Dim ocmd As New OleDbCommand
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            If bAlta Then
                ' The SET list puts paga extras before paga normales, the reverse of the insert,
                ' and the values below follow this order; the two lists must change together.
                ocmd.CommandText = "update novedades set " & _
                                    "nov_descripcion = ?, " & _
                                    "nov_desde  = ?, " & _
                                    "nov_hasta = ?," & _
                                    "nov_desdestr = ?," & _
                                    "nov_hastastr = ?, " & _
                                    "nov_tipo = ?, " & _
                                    "nov_afecta = ?, " & _
                                    "nov_horario = " & oNovedad.Horario & ", " & _
                                    "nov_justificacion = " & oNovedad.Justificacion & " , " & _
                            "nov_fer_paga_extras = ?, " & _
                            "nov_fer_paga_normales = ?, " & _
                            "nov_fer_cruce_dia = ? " & _
                            "where idnovedad = " & oNovedad.IDNovedad
                pFijarParametros(ocmd, oNovedad.Descripcion, oNovedad.Desde, oNovedad.Hasta, _
                                 oNovedad.DesdeStr, oNovedad.HastaStr, oNovedad.Tipo, oNovedad.Afecta, _
                                 oNovedad.FeriadoPagaExtras, oNovedad.FeriadoPagaNormales, oNovedad.FeriadoCruzaDia)
                ocmd.ExecuteNonQuery()
                iRes = 0
            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message)
        End Try
        Return iRes
    End Function


    ''' <summary>
    ''' Adds a touch only when no row has the same descripcion (eDES otherwise), then stores the
    ''' highest idtouch in touch.idTouch.
    ''' </summary>
    Function fAltaTouch(ByVal CNX As OleDbConnection, ByVal touch As cTouch) As Integer
        Dim ocmd As New OleDbCommand
        Dim oReader As OleDbDataReader
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            ocmd.CommandText = "select * from touchs where descripcion = ?"
            pFijarParametros(ocmd, touch.Descripcion)
            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                iRes = eDES
                bAlta = False
            Loop
            oReader.Close()

            If bAlta Then
                ocmd.CommandText = "insert into touchs (descripcion, numero) values (?, ?)"
                pFijarParametros(ocmd, touch.Descripcion, touch.touch)
                ' iRes first holds the affected-row count and is turned into a result code below.
                iRes = ocmd.ExecuteNonQuery()

                ' With oSistemaCFG.tipoBD equal to bdPG a negative count is treated as success.
                ' For example, a count of 1 becomes 0, and -1 becomes 0 under bdPG but
                ' eDESCONOCIDO for any other tipoBD.
                If iRes < 0 And oSistemaCFG.tipoBD = bdPG Then
                    iRes = 0
                End If
                If iRes >= 0 Then
                    iRes = 0
                    ocmd.CommandText = "select max(idtouch) as ID from touchs"
                    ocmd.Parameters.Clear()
                    oReader = ocmd.ExecuteReader
                    Do While oReader.Read()
                        ' The alias is ID but is read as "id"; the data reader's name lookup falls
                        ' back to a case-insensitive match, so both refer to the same column.
                        touch.idTouch = oReader.Item("id")
                    Loop
                    oReader.Close()
                Else
                    iRes = eDESCONOCIDO
                End If

            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message & " CMD: " & ocmd.CommandText, "Rutina fAltatouch", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRes
    End Function

    ''' <summary>
    ''' Updates descripcion and numero of the touch whose idtouch is concatenated into the WHERE
    ''' clause.
    ''' </summary>
    Function fEditarTouch(ByVal CNX As OleDbConnection, ByVal touch As cTouch) As Integer
        Dim ocmd As New OleDbCommand
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            If bAlta Then
                ocmd.CommandText = "update touchs set " & _
                                    "descripcion = ?, " & _
                                    "numero = ? " & _
                                    "where idtouch = " & touch.idTouch
                pFijarParametros(ocmd, touch.Descripcion, oTouch.touch)
                iRes = ocmd.ExecuteNonQuery()
                ' The result comes from the affected-row count of the update run in this
                ' condition: more than zero rows gives 0; zero rows gives 0 when tipoBD is bdPG
                ' and eDESCONOCIDO otherwise.
                If ocmd.ExecuteNonQuery > 0 Then
                    iRes = 0
                Else
                    If oSistemaCFG.tipoBD = bdPG Then
                        iRes = 0
                    Else : iRes = eDESCONOCIDO
                    End If
                End If
            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message & " ocmd: " & ocmd.CommandText, "Rutina fEditarTouch", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRes
    End Function

    ''' <summary>
    ''' Adds a sereno only when neither its apynom nor its documento exists, then stores the highest
    ''' idSereno in sereno.idSereno.
    ''' </summary>
    Function fAltaSereno(ByVal CNX As OleDbConnection, ByVal sereno As cSereno) As Integer
        Dim ocmd As New OleDbCommand
        Dim oReader As OleDbDataReader
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            ocmd.CommandText = "select * from serenos where ser_apynom = ?"
            pFijarParametros(ocmd, sereno.Apynom)
            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                ' Codes returned: eAPYNOM when the name is taken, eDOC when the document is taken.
                ' If both are taken, eDOC wins because it is checked last.
                iRes = eAPYNOM
                bAlta = False
            Loop
            oReader.Close()

            ocmd.CommandText = "select * from serenos where ser_documento = ?"
            pFijarParametros(ocmd, sereno.Documento)
            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                iRes = eDOC
                bAlta = False
            Loop
            oReader.Close()

            If bAlta Then
                ' All five fields are parameters, bound in the same order as the column list.
                ocmd.CommandText = "insert into serenos " & _
                                   "(ser_apynom, ser_documento, ser_telefono, ser_direccion, ser_observacion) " & _
                                   "values (?, ?, ?, ?, ?)"
                pFijarParametros(ocmd, sereno.Apynom, sereno.Documento, sereno.telefono, _
                                 sereno.direccion, sereno.observacion)
                iRes = ocmd.ExecuteNonQuery()
                ' Any non-negative count counts as success; unlike fAltaTouch there is no bdPG
                ' case, so a negative count returns eDESCONOCIDO.
                If iRes >= 0 Then
                    iRes = 0
                    ocmd.CommandText = "select max(idSereno) as ID from serenos"
                    ocmd.Parameters.Clear()
                    oReader = ocmd.ExecuteReader
                    Do While oReader.Read()
                        sereno.idSereno = oReader.Item("id")
                    Loop
                    oReader.Close()
                Else
                    iRes = eDESCONOCIDO
                End If

            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message & " CMD: " & ocmd.CommandText, "Rutina fAltaSereno", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRes
    End Function

    ''' <summary>
    ''' Updates all five fields of the sereno whose idsereno is concatenated into the WHERE clause.
    ''' </summary>
    Function fEditarSereno(ByVal CNX As OleDbConnection, ByVal sereno As cSereno) As Integer
        Dim ocmd As New OleDbCommand
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            If bAlta Then
                ocmd.CommandText = "update serenos set " & _
                                    "ser_apynom = ?, " & _
                                    "ser_documento = ?, " & _
                                    "ser_telefono = ?, " & _
                                    "ser_direccion = ?, " & _
                                    "ser_observacion = ? " & _
                                    "where idsereno = " & sereno.idSereno
                pFijarParametros(ocmd, sereno.Apynom, sereno.Documento, sereno.telefono, _
                                 sereno.direccion, sereno.observacion)

                iRes = ocmd.ExecuteNonQuery()
                ' The row count of the update in this condition decides the result; zero rows
                ' gives eDESCONOCIDO for every tipoBD.
                If ocmd.ExecuteNonQuery > 0 Then
                    iRes = 0
                Else : iRes = eDESCONOCIDO
                End If
            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message & " ocmd: " & ocmd.CommandText, "Rutina fEditarSereno", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRes
    End Function

    ''' <summary>
    ''' Returns a sereno loaded from the row with this ID, or the object as set by Inicializar when
    ''' no row matches or an error occurs, so callers cannot tell those cases apart from a null
    ''' result.
    ''' </summary>
    Function fBuscarSereno(ByVal ID As Long, ByVal cnx As OleDbConnection) As cSereno
        Dim sereno As New cSereno
        Dim ocmd As New OleDbCommand
        Dim oReader As OleDbDataReader

        sereno.Inicializar()
        ocmd.Connection = cnx
        ' ID is a Long, so the WHERE clause holds only digits and an optional sign.
        ocmd.CommandText = "select * from serenos where idsereno = " & ID

        Try
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If

            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                sereno.idSereno = oReader.Item("idSereno")
                ' ser_apynom has no DBNull check; a null name would throw and reach the Catch,
                ' leaving the fields not yet read at their Inicializar values.
                sereno.Apynom = oReader.Item("ser_apynom")
                If Not IsDBNull(oReader.Item("ser_documento")) Then sereno.Documento = oReader.Item("ser_documento")
                If Not IsDBNull(oReader.Item("ser_telefono")) Then sereno.telefono = oReader.Item("ser_telefono")
                If Not IsDBNull(oReader.Item("ser_direccion")) Then sereno.direccion = oReader.Item("ser_direccion")
                If Not IsDBNull(oReader.Item("ser_observacion")) Then sereno.observacion = oReader.Item("ser_observacion")
            Loop
            oReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error en funcion BuscarSereno", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Return sereno
    End Function


    ''' <summary>
    ''' Adds a recorrido only when its description is new, then stores the highest idRecorrido in
    ''' recorrido.ID.
    ''' </summary>
    Function fAltaRecorrido(ByVal CNX As OleDbConnection, ByVal recorrido As cRecorrido) As Integer
        Dim ocmd As New OleDbCommand
        Dim oReader As OleDbDataReader
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            ocmd.CommandText = "select * from recorridos where rec_descripcion = ?"
            pFijarParametros(ocmd, recorrido.Descripcion)
            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                ' A duplicate description returns -2, a literal, not a named constant as in the
                ' other add routines.
                iRes = -2
                bAlta = False
            Loop
            oReader.Close()

            If bAlta Then
                ' Tiempo is written into the SQL text, so the single "?" takes only the
                ' description.
                ocmd.CommandText = "insert into recorridos " & _
                                   "(rec_descripcion, rec_tiempo) " & _
                                   "values (?, " & _
                                    recorrido.Tiempo & ")"
                pFijarParametros(ocmd, recorrido.Descripcion)
                iRes = ocmd.ExecuteNonQuery()
                If iRes >= 0 Then
                    iRes = 0
                    ocmd.CommandText = "select max(idRecorrido) as ID from recorridos"
                    ocmd.Parameters.Clear()
                    oReader = ocmd.ExecuteReader
                    Do While oReader.Read()
                        recorrido.ID = oReader.Item("id")
                    Loop
                    oReader.Close()
                Else
                    iRes = eDESCONOCIDO
                End If
            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message & " CMD: " & ocmd.CommandText, "Rutina fAltaRecorrido", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRes
    End Function

    ''' <summary>
    ''' Updates description and tiempo of the recorrido whose ID is concatenated into the WHERE
    ''' clause; zero rows changed gives eDESCONOCIDO.
    ''' </summary>
    Function fEditarRecorrido(ByVal CNX As OleDbConnection, ByVal recorrido As cRecorrido) As Integer
        Dim ocmd As New OleDbCommand
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            If bAlta Then
                ocmd.CommandText = "UPDATE recorridos " & _
                                   "SET rec_descripcion = ?, " & _
                                        "rec_tiempo = " & recorrido.Tiempo & " " & _
                                    "WHERE idRecorrido = " & recorrido.ID
                pFijarParametros(ocmd, recorrido.Descripcion)
                iRes = ocmd.ExecuteNonQuery()
                ' The row count of the update run in this condition decides the result.
                If ocmd.ExecuteNonQuery > 0 Then
                    iRes = 0
                Else
                    iRes = eDESCONOCIDO
                End If
            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message & " ocmd: " & ocmd.CommandText, "Rutina fEditarRecorrido", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRes
    End Function


    ''' <summary>
    ''' Loads one recorrido by ID; when no row matches, the object comes back as set by Inicializar.
    ''' </summary>
    Function fBuscarRecorrido(ByVal ID As Long, ByVal cnx As OleDbConnection) As cRecorrido
        Dim recorrido As New cRecorrido
        Dim ocmd As New OleDbCommand
        Dim oReader As OleDbDataReader

        recorrido.Inicializar()
        ocmd.Connection = cnx
        ocmd.CommandText = "select * from recorridos where idrecorrido = " & ID

        Try
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If

            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                recorrido.ID = oReader.Item("idRecorrido")
                recorrido.Descripcion = oReader.Item("rec_descripcion")
                ' A null rec_tiempo loads as 0, so callers always get a number.
                If Not IsDBNull(oReader.Item("rec_tiempo")) Then
                    recorrido.Tiempo = oReader.Item("rec_tiempo")
                Else
                    recorrido.Tiempo = 0
                End If
            Loop
            oReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error en funcion BuscarRecorrido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Return recorrido
    End Function

    ''' <summary>
    ''' Adds a ronda when its description is new, linking it to a sereno and a recorrido by their
    ''' IDs, then stores the highest idronda in ronda.idRonda.
    ''' </summary>
    Function fAltaRonda(ByVal CNX As OleDbConnection, ByVal ronda As cRonda) As Integer
        Dim ocmd As New OleDbCommand
        Dim oReader As OleDbDataReader
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            ocmd.CommandText = "select * from rondas where ron_descripcion = ?"
            pFijarParametros(ocmd, ronda.Descripcion)
            oReader = ocmd.ExecuteReader
            Do While oReader.Read()
                ' eDES means another round already has this description, and nothing is inserted.
                iRes = eDES
                bAlta = False
            Loop
            oReader.Close()

            If bAlta Then
                ' Sereno, recorrido, comienzo, frecuencia and veces are concatenated, so the only
                ' "?" are the first (description) and the last (días), bound in that order below.
                ocmd.CommandText = "insert into rondas " & _
                                   "(ron_descripcion, ron_sereno, ron_recorrido, ron_comienzo, ron_frecuencia, ron_veces, ron_dias) " & _
                                   "values (?," & _
                                        ronda.idSereno & "," & _
                                        ronda.idRecorrido & "," & _
                                        ronda.Comienzo & "," & _
                                        ronda.Frecuencia & "," & _
                                        ronda.Veces & ", ?)"
                pFijarParametros(ocmd, ronda.Descripcion, ronda.Dias)

                iRes = ocmd.ExecuteNonQuery()

                If iRes >= 0 Then
                    iRes = 0
                    ocmd.CommandText = "select max(idronda) as ID from rondas"
                    ocmd.Parameters.Clear()
                    oReader = ocmd.ExecuteReader
                    Do While oReader.Read()
                        ronda.idRonda = oReader.Item("id")
                    Loop
                    oReader.Close()
                Else
                    iRes = eDESCONOCIDO
                End If
            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message & " CMD: " & ocmd.CommandText, "Rutina fAltaRonda", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRes
    End Function

    ''' <summary>
    ''' Updates all fields of the ronda whose idRonda is concatenated into the WHERE clause; only
    ''' the description and días go through parameters.
    ''' </summary>
    Function fEditarRonda(ByVal CNX As OleDbConnection, ByVal ronda As cRonda) As Integer
        Dim ocmd As New OleDbCommand
        Dim bAlta As Boolean
        Dim iRes As Integer

        ocmd.Connection = CNX
        bAlta = True
        Try
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If

            If bAlta Then
                ocmd.CommandText = "UPDATE rondas " & _
                                    "SET ron_descripcion = ?, " & _
                                        "ron_sereno = " & ronda.idSereno & ", " & _
                                        "ron_recorrido = " & ronda.idRecorrido & ", " & _
                                        "ron_comienzo = " & ronda.Comienzo & ", " & _
                                        "ron_frecuencia = " & ronda.Frecuencia & ", " & _
                                        "ron_veces = " & ronda.Veces & ", " & _
                                        "ron_dias = ? " & _
                                    "WHERE idRonda = " & ronda.idRonda
                pFijarParametros(ocmd, ronda.Descripcion, ronda.Dias)
                iRes = ocmd.ExecuteNonQuery()
                ' The row count of the update in this condition decides the result: more than zero
                ' rows gives 0, otherwise eDESCONOCIDO.
                If ocmd.ExecuteNonQuery > 0 Then
                    iRes = 0
                Else : iRes = eDESCONOCIDO
                End If
            End If
        Catch ex As Exception
            iRes = eDESCONOCIDO
            MessageBox.Show(ex.Message & " ocmd: " & ocmd.CommandText, "Rutina fEditarRonda", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRes
    End Function

End Module
