''' <summary>
''' Lists audit records filtered by date range, user and function, and shows one record in detail.
''' Load fills the user and function combos and lists today's records. The search button builds a
''' query whose date syntax depends on oSistemaCFG.tipoBD (SQL Server, PostgreSQL, otherwise
''' #-delimited literals), appends the optional filters and reloads lvAuditoria. Double-clicking a
''' row copies its columns into FormAuditoriaVista and shows it.
''' </summary>
Public Class FormAuditoria

    Private Sub FormAuditoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '==============================================================================
        '===================================================== cargo la funcion y el usuario segun       
        '==============================================================================

        Dim sSQL As String

        ' Both pickers start on today, matching the first list, which holds only today's records.
        dtiDesde.Value = Now
        dtiHasta.Value = Now

        cbUsuario.Items.Clear()
        ' The "apellido, nombre" text is split again in btnBuscar_Click to find the user id, so
        ' both places must keep this format. PostgreSQL joins text with || instead of +.
        sSQL = "select apellido + ', ' + nombre as descripcion from usuarios order by login asc"
        If oSistemaCFG.tipoBD = bdPG Then
            sSQL = "select apellido || ', ' || nombre as descripcion from usuarios order by login asc"
        End If
        General.pCargarComboTS(sSQL, cbUsuario, oCNX)


        cbFuncion.Items.Clear()
        ' These names are matched with like '%...%' against aud_funcion, so a record matches when
        ' its function contains the chosen text.
        cbFuncion.Items.Add("Parametros")
        cbFuncion.Items.Add("Usuarios")
        cbFuncion.Items.Add("Equipos")
        cbFuncion.Items.Add("Puntos de control")
        cbFuncion.Items.Add("Comunicacion")

        ' Each branch starts at midnight today: style 103 reads day/month/year, while the #
        ' literal is written month/day/year.
        If oSistemaCFG.tipoBD = bdSQL Then
            sSQL = "Select * from auditoria where aud_fecha >= convert(datetime,'" & Format(Now.Day, "00") & "/" & Format(Now.Month, "00") & "/" & Now.Year & "', 103)  order by idauditoria"
        Else
            If oSistemaCFG.tipoBD = bdPG Then
                sSQL = "Select * from auditoria where aud_fecha >= '" & Format(Now, "dd/MM/yyyy") & " 00:00' order by idauditoria"
            Else
                sSQL = "Select * from auditoria where aud_fecha >= #" & Format(Now, "MM/dd/yyyy") & " 00:00# order by idauditoria"
            End If
        End If

        General.pCargarListaAuditoria(sSQL, lvAuditoria)
        lvAuditoria = fInterlinearLista(lvAuditoria, Color.LightYellow)

        ' Scrolls to the last row, the highest idauditoria, but only when there is more than one
        ' row.
        If lvAuditoria.Items.Count > 1 Then
            lvAuditoria.Items(lvAuditoria.Items.Count - 1).EnsureVisible()
        End If

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        Dim sSQL As String


        If oSistemaCFG.tipoBD = bdSQL Then
            ' Style 103 reads the text as day/month/year. Taking dates before the day after the end
            ' date takes in the whole last day.
            sSQL = "select * from auditoria where aud_fecha >= convert(datetime,'" & Format(dtiDesde.Value, "dd/MM/yyyy") & "', 103) and aud_fecha < convert(datetime,'" & Format(dtiHasta.Value.AddDays(1), "dd/MM/yyyy") & "', 103) "
        Else
            If oSistemaCFG.tipoBD = bdPG Then
                ' Both of these branches include the whole end day by running to 23:59:59.
                sSQL = "select * from auditoria where aud_fecha >= '" & Format(dtiDesde.Value, "dd/MM/yyyy") & " 00:00:00' " & " and aud_fecha <= '" & Format(dtiHasta.Value, "dd/MM/yyyy") & " 23:59:59'"
            Else
                sSQL = "select * from auditoria where aud_fecha >= #" & Format(dtiDesde.Value, "MM/dd/yyyy") & " 00:00:00# " & " and aud_fecha <= #" & Format(dtiHasta.Value, "MM/dd/yyyy") & " 23:59:59#"
            End If
        End If


        Dim idusuario As Long
        Dim vValor As String()


        If cbUsuario.Text <> "" Then
            ' Splits the "apellido, nombre" text built in the load query at its last comma, as a
            ' surname may hold one. Text without a comma gives an empty name.
            Dim iComa As Integer = InStrRev(cbUsuario.Text, ",")
            vValor = {cbUsuario.Text, ""}
            If iComa > 0 Then vValor = {Mid(cbUsuario.Text, 1, iComa - 1), Mid(cbUsuario.Text, iComa + 1)}

            ' For "Pérez, Ana" the comma is at position 6, giving "Pérez" and " Ana". The parts
            ' are then trimmed, and their quotes doubled, before an exact match on surname and
            ' name.
            idusuario = General.fBuscarID("select idusuario as id from usuarios where apellido = '" & vValor(0).Trim.Replace("'", "''") & "' and nombre = '" & vValor(1).Trim.Replace("'", "''") & "'", oCNX)
            ' Every base query already has a where clause, so each filter is joined with " and ".
            sSQL = sSQL & " and aud_idusuario = " & idusuario
        End If


        If cbFuncion.Text <> "" Then
            sSQL = sSQL & " and aud_funcion like '%" & cbFuncion.Text.Replace("'", "''") & "%'"
        End If

        ' The order by must come after all the filters.
        sSQL = sSQL & " order by idauditoria"
        General.pCargarListaAuditoria(sSQL, lvAuditoria)
        ' Shading and scrolling run only when rows exist, since an empty list has no last item to
        ' index.
        If lvAuditoria.Items.Count > 0 Then
            lvAuditoria = fInterlinearLista(lvAuditoria, Color.LightYellow)
            lvAuditoria.Items(lvAuditoria.Items.Count - 1).EnsureVisible()
        End If

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btnSalir2_Click(sender As Object, e As EventArgs) Handles btnSalir2.Click
        ' Closes the detail view together with this form.
        FormAuditoriaVista.Close()
        Me.Close()
    End Sub

    Private Sub lvAuditoria_DoubleClick(sender As Object, e As EventArgs) Handles lvAuditoria.DoubleClick

        ' Relies on the column order filled by pCargarListaAuditoria: date, user, two parts of the
        ' task, then the after and before values.
        FormAuditoriaVista.lblFecha.Text = "Fecha y hora:" & lvAuditoria.FocusedItem.Text
        FormAuditoriaVista.lblUsuario.Text = "Usuario: " & lvAuditoria.FocusedItem.SubItems(1).Text
        FormAuditoriaVista.lblFuncion.Text = "Tarea: " & lvAuditoria.FocusedItem.SubItems(2).Text & " - " & lvAuditoria.FocusedItem.SubItems(3).Text
        FormAuditoriaVista.lblDespues.Text = lvAuditoria.FocusedItem.SubItems(4).Text
        FormAuditoriaVista.lblAntes.Text = lvAuditoria.FocusedItem.SubItems(5).Text
        FormAuditoriaVista.Show()
        FormAuditoriaVista.Select()

    End Sub

    Private Sub lvAuditoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvAuditoria.SelectedIndexChanged

    End Sub
End Class
