' Each function looks up one record through an OLE DB connection: rondas by id, personas by
' per_numero or per_legajo, relojes by id or description, or a horario's type. Each maps the
' columns onto the program's objects. Every function takes the caller's connection, opens it only
' if it is closed, and never closes it, so the caller decides when it is closed. Rows are read in
' a loop that overwrites a single result object, so when several rows match, the last one read
' wins. When none match, the object keeps its starting values. Exceptions are not rethrown: each
' is shown in a message box and the function still returns its result object.
Imports System.Data.OleDb

Partial Module General
    ''' <summary>
    ''' Returns a cRonda filled from the rondas row whose idronda equals ID. If no row matches, or
    ''' the read fails, the result is the state left by Inicializar.
    ''' </summary>
    Function fBuscarRonda(ByVal ID As Long, ByVal cnx As OleDbConnection) As cRonda
        Dim oRonda As New cRonda
        Dim cmd1 As New OleDbCommand
        Dim reader As OleDbDataReader
        ' Inicializar runs before the query so a missing row yields a defined empty ronda instead
        ' of whatever the constructor leaves.
        oRonda.Inicializar()

        cmd1.Connection = cnx
        ' The numeric ID is concatenated straight into the SQL text. For example, ID 15 produces
        ' "select * from rondas where idronda = 15".
        cmd1.CommandText = "select * from rondas where idronda = " & ID
        Try
            ' The connection is opened here only when closed. It is left open afterwards, so
            ' repeated lookups on one connection reuse it.
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If
            reader = cmd1.ExecuteReader
            ' Every column is assigned without a DBNull check, so a null in any of them throws and
            ' lands in the Catch.
            Do While reader.Read
                oRonda.idRonda = reader.Item("idronda")
                oRonda.Descripcion = reader.Item("ron_descripcion")
                oRonda.idSereno = reader.Item("ron_sereno")
                oRonda.idRecorrido = reader.Item("ron_recorrido")
                oRonda.Comienzo = reader.Item("ron_comienzo")
                oRonda.Frecuencia = reader.Item("ron_frecuencia")
                oRonda.Veces = reader.Item("ron_veces")
                oRonda.Dias = reader.Item("ron_dias")
            Loop
            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            ' Inicializar is called again so a row that failed halfway through mapping is not
            ' returned with only some fields set.
            oRonda.Inicializar()
            MessageBox.Show(ex.Message, "Error en funcion BuscarRonda", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
        ' The caller cannot tell "not found" from "error" by the return value alone. Both return
        ' the Inicializar state, and the error case also shows a message box.
        Return oRonda
    End Function

    ''' <summary>
    ''' Finds the persona whose per_numero equals IDEnroll. IDPersona is -1 when no row matched or
    ''' the read failed, and callers can test that value.
    ''' </summary>
    Function fBuscarPersonaIdEnroll(ByVal IDEnroll As Long, ByVal cnx As OleDbConnection) As persona
        Dim oPersona As New persona
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader
        cmd.Connection = cnx
        cmd.CommandText = "select * from personas where per_numero  = " & IDEnroll
        oPersona.Inicializar()
        ' -1 is the not-found marker. It is set after Inicializar so it holds whatever Inicializar
        ' assigns, and it is only replaced when a row with a non-null idpersona is read.
        oPersona.IDPersona = -1

        Try

            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If
            reader = cmd.ExecuteReader()
            Do While reader.Read()
                ' IDEnroll is copied from the argument rather than read from the row, and only
                ' once a row exists.
                oPersona.IDEnroll = IDEnroll
                If Not IsDBNull(reader.Item("idpersona")) Then oPersona.IDPersona = reader.Item("idpersona")
                ' This column is assigned without a DBNull check. A null here raises an exception,
                ' which the Catch below turns into a message box and a person not found.
                oPersona.Agrupacion1 = reader.Item("per_agrupacion1")
                If Not IsDBNull(reader.Item("per_agrupacion2")) Then oPersona.Agrupacion2 = reader.Item("per_agrupacion2")
                If Not IsDBNull(reader.Item("per_agrupacion3")) Then oPersona.Agrupacion3 = reader.Item("per_agrupacion3")
                If Not IsDBNull(reader.Item("per_apellido")) Then oPersona.Apellido = reader.Item("per_apellido")
                If Not IsDBNull(reader.Item("per_nombre")) Then oPersona.Nombre = reader.Item("per_nombre")
                If Not IsDBNull(reader.Item("per_categoria")) Then oPersona.Categoria = reader.Item("per_categoria")
                If Not IsDBNull(reader.Item("per_extras")) Then oPersona.Extras = reader.Item("per_extras")
                If Not IsDBNull(reader.Item("per_fecha_alta")) Then oPersona.FechaAlta = reader.Item("per_fecha_alta")
                If Not IsDBNull(reader.Item("per_fecha_baja")) Then oPersona.FechaBaja = reader.Item("per_fecha_baja")
                If Not IsDBNull(reader.Item("per_horario")) Then oPersona.Horario = reader.Item("per_horario")
                If Not IsDBNull(reader.Item("per_legajo")) Then oPersona.Legajo = reader.Item("per_legajo")
                If Not IsDBNull(reader.Item("per_nombre_corto")) Then oPersona.NombreCorto = reader.Item("per_nombre_corto")
                ' Columns with an Else branch get an explicit default on null: "N" for the flag
                ' columns, "" for text, -1 for the id-like fields idPerfil and Destino, and 0 for
                ' the type and privilege fields. Columns without an Else keep whatever Inicializar
                ' set.
                If Not IsDBNull(reader.Item("per_primera_ultima")) Then oPersona.PrimeraUltima = reader.Item("per_primera_ultima") Else oPersona.PrimeraUltima = "N"
                If Not IsDBNull(reader.Item("per_tarjeta")) Then oPersona.Tarjeta = reader.Item("per_tarjeta")
                ' per_extras is read a second time here. The Else means a null ends with Extras =
                ' "N" regardless of the earlier assignment.
                If Not IsDBNull(reader.Item("per_extras")) Then oPersona.Extras = reader.Item("per_extras") Else oPersona.Extras = "N"
                If Not IsDBNull(reader.Item("per_sabado_ingles")) Then oPersona.SabadoIngles = reader.Item("per_sabado_ingles") Else oPersona.SabadoIngles = "N"
                If Not IsDBNull(reader.Item("per_inicio_rotacion")) Then oPersona.InicioRotacion = reader.Item("per_inicio_rotacion") Else oPersona.InicioRotacion = ""
                If Not IsDBNull(reader.Item("per_idperfil")) Then oPersona.idPerfil = reader.Item("per_idperfil") Else oPersona.idPerfil = -1
                If Not IsDBNull(reader.Item("per_tipo_persona")) Then oPersona.TipoPersona = reader.Item("per_tipo_persona") Else oPersona.TipoPersona = 0
                If Not IsDBNull(reader.Item("per_privilegio_reloj")) Then oPersona.PrivilegioReloj = reader.Item("per_privilegio_reloj") Else oPersona.PrivilegioReloj = 0
                If Not IsDBNull(reader.Item("per_destino")) Then oPersona.Destino = reader.Item("per_destino") Else oPersona.Destino = -1
                If Not IsDBNull(reader.Item("per_empresa_visita")) Then oPersona.EmpresaVisita = reader.Item("per_empresa_visita") Else oPersona.EmpresaVisita = ""
                If Not IsDBNull(reader.Item("per_vencimiento1")) Then oPersona.VencimientoTarjeta = reader.Item("per_vencimiento1")
                If Not IsDBNull(reader.Item("per_vencimiento2")) Then oPersona.VencimientoVarios = reader.Item("per_vencimiento2")
                If Not IsDBNull(reader.Item("per_fechanacimiento")) Then oPersona.FechaNacimiento = reader.Item("per_fechanacimiento")
                If Not IsDBNull(reader.Item("per_direccion")) Then oPersona.Direccion = reader.Item("per_direccion")
                If Not IsDBNull(reader.Item("per_telefono")) Then oPersona.telefono = reader.Item("per_telefono")
                If Not IsDBNull(reader.Item("per_horasfijas")) Then oPersona.HorasFijas = reader.Item("per_horasfijas")

            Loop
            reader.Close()

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            ' IDPersona is forced back to -1 so a partly mapped persona reads as not found. The
            ' other fields keep whatever was assigned before the exception.
            oPersona.IDPersona = -1
            MessageBox.Show(ex.Message, "Error en funcion fBuscarPersonaIdEnroll", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
        ' With several personas sharing the same per_numero, the returned fields are those of the
        ' last row the reader produced.
        Return oPersona
    End Function

    ''' <summary>
    ''' Finds the persona whose per_legajo equals legajo. It maps the same columns as
    ''' fBuscarPersonaIdEnroll, except that IDEnroll comes from the per_numero column.
    ''' </summary>
    Function fBuscarPersonaLegajo(ByVal legajo As String, ByVal cnx As OleDbConnection) As persona
        Dim oPersona As New persona
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader
        cmd.Connection = cnx
        cmd.CommandText = "select * from personas where per_legajo  = ?"
        ' OLE DB binds "?" placeholders by position, not by the "@legajo" name. If(legajo, "")
        ' turns a Nothing argument into an empty string, so the command always has a value and
        ' matches only rows whose per_legajo is an empty string.
        cmd.Parameters.AddWithValue("@legajo", If(legajo, ""))
        oPersona.Inicializar()
        ' Same -1 not-found marker as fBuscarPersonaIdEnroll. It is replaced only when a matching
        ' row has a non-null idpersona.
        oPersona.IDPersona = -1

        Try

            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If
            reader = cmd.ExecuteReader()
            Do While reader.Read()
                If Not IsDBNull(reader.Item("idpersona")) Then oPersona.IDPersona = reader.Item("idpersona")
                oPersona.Agrupacion1 = reader.Item("per_agrupacion1")
                If Not IsDBNull(reader.Item("per_agrupacion2")) Then oPersona.Agrupacion2 = reader.Item("per_agrupacion2")
                If Not IsDBNull(reader.Item("per_agrupacion3")) Then oPersona.Agrupacion3 = reader.Item("per_agrupacion3")
                If Not IsDBNull(reader.Item("per_apellido")) Then oPersona.Apellido = reader.Item("per_apellido")
                If Not IsDBNull(reader.Item("per_nombre")) Then oPersona.Nombre = reader.Item("per_nombre")
                If Not IsDBNull(reader.Item("per_categoria")) Then oPersona.Categoria = reader.Item("per_categoria")
                If Not IsDBNull(reader.Item("per_extras")) Then oPersona.Extras = reader.Item("per_extras")
                If Not IsDBNull(reader.Item("per_fecha_alta")) Then oPersona.FechaAlta = reader.Item("per_fecha_alta")
                If Not IsDBNull(reader.Item("per_fecha_baja")) Then oPersona.FechaBaja = reader.Item("per_fecha_baja")
                If Not IsDBNull(reader.Item("per_horario")) Then oPersona.Horario = reader.Item("per_horario")
                ' Here IDEnroll is taken from the row's per_numero. A null leaves the Inicializar
                ' value.
                If Not IsDBNull(reader.Item("per_numero")) Then oPersona.IDEnroll = reader.Item("per_numero")
                If Not IsDBNull(reader.Item("per_legajo")) Then oPersona.Legajo = reader.Item("per_legajo")
                If Not IsDBNull(reader.Item("per_nombre_corto")) Then oPersona.NombreCorto = reader.Item("per_nombre_corto")
                If Not IsDBNull(reader.Item("per_primera_ultima")) Then oPersona.PrimeraUltima = reader.Item("per_primera_ultima") Else oPersona.PrimeraUltima = "N"
                If Not IsDBNull(reader.Item("per_tarjeta")) Then oPersona.Tarjeta = reader.Item("per_tarjeta")
                If Not IsDBNull(reader.Item("per_extras")) Then oPersona.Extras = reader.Item("per_extras") Else oPersona.Extras = "N"
                If Not IsDBNull(reader.Item("per_sabado_ingles")) Then oPersona.SabadoIngles = reader.Item("per_sabado_ingles") Else oPersona.SabadoIngles = "N"
                If Not IsDBNull(reader.Item("per_inicio_rotacion")) Then oPersona.InicioRotacion = reader.Item("per_inicio_rotacion") Else oPersona.InicioRotacion = ""
                If Not IsDBNull(reader.Item("per_idperfil")) Then oPersona.idPerfil = reader.Item("per_idperfil") Else oPersona.idPerfil = -1
                If Not IsDBNull(reader.Item("per_tipo_persona")) Then oPersona.TipoPersona = reader.Item("per_tipo_persona") Else oPersona.TipoPersona = 0
                If Not IsDBNull(reader.Item("per_privilegio_reloj")) Then oPersona.PrivilegioReloj = reader.Item("per_privilegio_reloj") Else oPersona.PrivilegioReloj = 0
                If Not IsDBNull(reader.Item("per_destino")) Then oPersona.Destino = reader.Item("per_destino") Else oPersona.Destino = -1
                If Not IsDBNull(reader.Item("per_empresa_visita")) Then oPersona.EmpresaVisita = reader.Item("per_empresa_visita") Else oPersona.EmpresaVisita = ""
                If Not IsDBNull(reader.Item("per_vencimiento1")) Then oPersona.VencimientoTarjeta = reader.Item("per_vencimiento1")
                If Not IsDBNull(reader.Item("per_vencimiento2")) Then oPersona.VencimientoVarios = reader.Item("per_vencimiento2")
                If Not IsDBNull(reader.Item("per_fechanacimiento")) Then oPersona.FechaNacimiento = reader.Item("per_fechanacimiento")
                If Not IsDBNull(reader.Item("per_direccion")) Then oPersona.Direccion = reader.Item("per_direccion")
                If Not IsDBNull(reader.Item("per_telefono")) Then oPersona.telefono = reader.Item("per_telefono")
                If Not IsDBNull(reader.Item("per_horasfijas")) Then oPersona.HorasFijas = reader.Item("per_horasfijas")
            Loop
            reader.Close()

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            ' Reset to -1 so callers treat a failed read the same as no match.
            oPersona.IDPersona = -1
            MessageBox.Show(ex.Message, "Error en funcion fBuscarPersonaIdEnroll", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
        Return oPersona
    End Function



    ''' <summary>
    ''' Returns a cRegistrador filled from the relojes row whose idreloj equals ID. No Inicializar
    ''' call is made, so on no match or an error the object holds its constructor defaults plus any
    ''' fields assigned before the failure.
    ''' </summary>
    Function fBuscarRegistrador(ByVal ID As Long, ByVal cnx As OleDbConnection) As cRegistrador
        Dim oReloj As New cRegistrador
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader


        cmd.Connection = cnx
        cmd.CommandText = "select * from relojes where idreloj = " & ID


        Try

            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If
            reader = cmd.ExecuteReader()
            Do While reader.Read()

                ' IDRegistrador is set from the argument only when a row is read. Callers can
                ' therefore see whether the reloj was found by comparing it with the constructor
                ' default.
                oReloj.IDRegistrador = ID
                If Not IsDBNull(reader.Item("archivo")) Then
                    oReloj.Archivo = reader.Item("archivo")
                End If
                oReloj.Descripcion = reader.Item("descripcion")
                If Not IsDBNull(reader.Item("serie")) Then oReloj.Serie = reader.Item("serie")
                If Not IsDBNull(reader.Item("velocidad")) Then oReloj.Velocidad = reader.Item("velocidad")
                If Not IsDBNull(reader.Item("numero")) Then
                    ' numero and modelo are trimmed, so padded values such as "  3 " become "3"
                    ' before callers compare them.
                    oReloj.Numero = Trim(reader.Item("numero"))
                End If
                If Not IsDBNull(reader.Item("modelo")) Then oReloj.modelo = Trim(reader.Item("modelo"))
            Loop
            reader.Close()

        Catch ex As Exception
            ' The Catch does not close the reader or reset the object, so a failure mid-row
            ' returns the fields mapped up to that point.
            MessageBox.Show(ex.Message, "Error en funcion Buscar equipos", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
        Return oReloj


    End Function


    ''' <summary>
    ''' Finds a reloj whose descripcion contains DES anywhere, as a LIKE match wrapped in "%" on
    ''' both sides.
    ''' </summary>
    Function fBuscarRegistradorPorDES(ByVal DES As String, ByVal cnx As OleDbConnection) As cRegistrador
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim oReloj As New cRegistrador

        cmd.Connection = cnx
        cmd.CommandText = "select * from relojes where descripcion like ? order by idreloj desc"
        ' Concatenating Nothing in VB gives an empty string, so a Nothing DES becomes "%%" and
        ' matches every non-null descripcion.
        cmd.Parameters.AddWithValue("@descripcion", "%" & DES & "%")

        Try
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If
            reader = cmd.ExecuteReader()
            ' Rows arrive in descending idreloj order and each overwrites the object, so the
            ' lowest matching id wins. For example, matches with idreloj 9, 4 and 2 are read in
            ' that order and the result holds 2.
            Do While reader.Read
                oReloj.Descripcion = reader.Item("descripcion")
                oReloj.IDRegistrador = reader.Item("idreloj")
                If Not IsDBNull(reader.Item("archivo")) Then oReloj.Archivo = reader.Item("archivo")
                If Not IsDBNull(reader.Item("serie")) Then oReloj.Serie = reader.Item("serie")
                If Not IsDBNull(reader.Item("velocidad")) Then oReloj.Velocidad = reader.Item("velocidad")
                ' Unlike fBuscarRegistrador, numero is stored as read, without Trim.
                If Not IsDBNull(reader.Item("numero")) Then oReloj.Numero = reader.Item("numero")
                If Not IsDBNull(reader.Item("modelo")) Then oReloj.modelo = Trim(reader.Item("modelo"))
            Loop
            reader.Close()

        Catch ex As Exception
            ' The message includes the SQL text, which shows the "?" placeholder rather than the
            ' bound description.
            MessageBox.Show(ex.Message & " " & cmd.CommandText, "Error en funcion Buscar Equipos por descripcion.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' With no match, the object keeps its constructor defaults, including IDRegistrador.
        Return oReloj
    End Function

    ''' <summary>
    ''' Looks up the hor_tipo of the horario named sHorario and reports True only for types "4", "5"
    ''' and "6".
    ''' </summary>
    Function fEsRotativo(ByVal sHorario As String, ByVal CNX As OleDbConnection) As Boolean
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader
        ' "2" is the fallback type. When no horario matches, sHorario is Nothing or empty, or the
        ' query fails, the function returns False.
        Dim sTipoHorario As String = "2"

        cmd.Connection = CNX

        Try

            If CNX.State = ConnectionState.Closed Then CNX.Open()
            cmd.CommandText = "select hor_tipo from horarios where hor_descripcion = ?"
            ' If(sHorario, "") keeps the positional parameter non-null. A Nothing name is searched
            ' as an empty description.
            cmd.Parameters.AddWithValue("@descripcion", If(sHorario, ""))

            reader = cmd.ExecuteReader()
            Do While reader.Read
                ' hor_tipo is converted to String for the comparison below, so a numeric 5 becomes
                ' "5". With duplicate descriptions, the last row read decides the result.
                sTipoHorario = reader.Item("hor_tipo")
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Se ha producido un error ejecutando la funcion: fEsRotativo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The test runs outside the Try, so it sees either the value read or the "2" fallback. For
        ' example, type "5" gives True and "3" gives False.
        If sTipoHorario = "5" Or sTipoHorario = "6" Or sTipoHorario = "4" Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
