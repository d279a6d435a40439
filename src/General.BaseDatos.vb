' Checks that an OLE DB database has a set of tables and user-permission columns, adds any that
' are missing, and offers small helpers for counting records and writing audit rows. fControlBD
' walks a fixed list of tables and columns. For each one it asks fControlTabla or fControlCampo,
' which run a probe SELECT and treat any exception as "missing". It then builds the item with
' CREATE TABLE or ALTER TABLE through one shared command. The connection belongs to the caller,
' and every function opens it only if it is closed and leaves it open afterwards.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Management
Imports System.Net.Mail
Imports DevComponents.DotNetBar


Partial Module General


    ''' <summary>
    ''' Failures at each step are only reported in a message box and never stop later steps, and the
    ''' only value returned is True, so callers cannot tell a full upgrade from a partial one.
    ''' Running it again is harmless because every item is probed before it is created.
    ''' </summary>
    Public Function fControlBD(ByVal fCNX As OleDb.OleDbConnection) As Boolean

        Dim oOLECMD As New OleDbCommand()
        Dim sTabla As String = ""
        Dim sCampo As String = ""

        Try
            ' Closing first and then reopening gives the checks a freshly opened connection; if
            ' Close throws, the message is shown and the code goes on to open.
            fCNX.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            oOLECMD.Connection = fCNX
            ' If opening fails, each later probe reports "missing" and each CREATE or ALTER fails
            ' inside its own Try, so the user sees a chain of error boxes.
            If fCNX.State = ConnectionState.Closed Then fCNX.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        sTabla = "Serenos"
        If fControlTabla(sTabla, fCNX) = False Then
            Try
                ' COUNTER is the Access/Jet autonumber type, so idSereno is filled by the
                ' database; the CHAR columns are fixed-width text.
                oOLECMD.CommandText = "CREATE TABLE " & sTabla & " (idSereno COUNTER, ser_apynom CHAR(40), ser_documento CHAR(15), ser_telefono CHAR(15), ser_direccion CHAR(60), ser_observacion CHAR(255));"
                oOLECMD.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla " & sTabla, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo generar  la tabla " & sTabla & ". Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If

        ' sTabla stays "usuarios" for all four permission-column checks below; only sCampo
        ' changes.
        sTabla = "usuarios"
        sCampo = "permisoSerenos"
        If fControlCampo(sCampo, sTabla, fCNX) = False Then
            Try
                oOLECMD.CommandText = "ALTER TABLE " & sTabla & "  ADD COLUMN " & sCampo & " TEXT(1)"
                oOLECMD.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo " & sCampo & " en la tabla " & sTabla, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Every existing user row gets 1 in the new column, so earlier rows do not hold
                ' null. If ALTER succeeds but this UPDATE fails, the next run finds the column and
                ' skips the UPDATE, and those rows stay null.
                oOLECMD.CommandText = "UPDATE " & sTabla & "  SET " & sCampo & " = " & 1
                oOLECMD.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Problemas para agregar el campo " & sCampo & " en la tabla " & sTabla & ". Error: " & ex.Message, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If

        sCampo = "permisoRondas"
        If fControlCampo(sCampo, sTabla, fCNX) = False Then
            Try
                oOLECMD.CommandText = "ALTER TABLE " & sTabla & "  ADD COLUMN " & sCampo & " TEXT(1)"
                oOLECMD.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo " & sCampo & " en la tabla " & sTabla, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                oOLECMD.CommandText = "UPDATE " & sTabla & "  SET " & sCampo & " = " & 1
                oOLECMD.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Problemas para agregar el campo " & sCampo & " en la tabla " & sTabla & ". Error: " & ex.Message, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If

        sCampo = "permisoRecorridos"
        If fControlCampo(sCampo, sTabla, fCNX) = False Then
            Try
                oOLECMD.CommandText = "ALTER TABLE " & sTabla & "  ADD COLUMN " & sCampo & " TEXT(1)"
                oOLECMD.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo " & sCampo & " en la tabla " & sTabla, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                oOLECMD.CommandText = "UPDATE " & sTabla & "  SET " & sCampo & " = " & 1
                oOLECMD.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Problemas para agregar el campo " & sCampo & " en la tabla " & sTabla & ". Error: " & ex.Message, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If


        sCampo = "permisoProcesar"
        If fControlCampo(sCampo, sTabla, fCNX) = False Then
            Try
                oOLECMD.CommandText = "ALTER TABLE " & sTabla & "  ADD COLUMN " & sCampo & " TEXT(1)"
                oOLECMD.ExecuteNonQuery()
                MessageBox.Show("Se agrego el campo " & sCampo & " en la tabla " & sTabla, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                oOLECMD.CommandText = "UPDATE " & sTabla & "  SET " & sCampo & " = " & 1
                oOLECMD.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Problemas para agregar el campo " & sCampo & " en la tabla " & sTabla & ". Error: " & ex.Message, "Actualizacion de base de datos.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If

        sTabla = "Recorridos"
        If fControlTabla(sTabla, fCNX) = False Then
            Try
                ' Only the COUNTER column is generated; rec_descripcion and rec_tiempo are plain
                ' values set by whoever inserts the row.
                oOLECMD.CommandText = "CREATE TABLE " & sTabla & " (idRecorrido COUNTER, rec_descripcion CHAR(40), rec_tiempo INT  );"
                oOLECMD.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla " & sTabla, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo generar  la tabla " & sTabla & ". Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If

        sTabla = "recorrido_estaciones"
        If fControlTabla(sTabla, fCNX) = False Then
            Try
                ' No key columns here: both ids are LONG, the same integer type Jet uses for
                ' COUNTER, so they can hold values generated by autonumber columns; orden and
                ' tiempo are plain integers.
                oOLECMD.CommandText = "CREATE TABLE " & sTabla & " (idRecorrido LONG, idEstacion LONG,  orden INT, tiempo INT );"
                oOLECMD.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla " & sTabla, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo generar  la tabla " & sTabla & ". Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If

        sTabla = "Rondas"
        If fControlTabla(sTabla, fCNX) = False Then
            Try
                ' ron_sereno and ron_recorrido are LONG like the COUNTER ids; ron_dias is a fixed
                ' 7-character text column.
                oOLECMD.CommandText = "CREATE TABLE " & sTabla & " (idRonda COUNTER, ron_descripcion CHAR(40), ron_sereno LONG, ron_recorrido LONG, ron_comienzo INT, ron_frecuencia INT, ron_veces INT, ron_dias CHAR(7));"
                oOLECMD.ExecuteNonQuery()
                MessageBox.Show("Se agrego con exito la tabla " & sTabla, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("No se pudo generar  la tabla " & sTabla & ". Error: " & ex.Message, "Confirmacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If

        ' Shown unconditionally, even when some earlier step displayed an error.
        MessageBox.Show("La base de datos esta actualizada", "Actualizacion Base de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True

    End Function

    ''' <summary>
    ''' Returns True unless the probe throws, so a closed database or a wrong table name also reads
    ''' as "column missing". For example, sCampo "permisoSerenos" with sTabla "usuarios" runs
    ''' "Select permisoSerenos from usuarios", and an unknown column makes the provider throw,
    ''' giving False. Both names are concatenated into the SQL, so they must be bare identifiers.
    ''' </summary>
    Public Function fControlCampo(ByVal sCampo As String, ByVal sTabla As String, ByVal CNX As OleDb.OleDbConnection) As Boolean
        Dim oOLECMD As New OleDbCommand()
        Dim dr As OleDbDataReader

        fControlCampo = True
        Try
            oOLECMD.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            ' The reader is closed without reading any row; only whether the statement is accepted
            ' matters.
            oOLECMD.CommandText = "Select " & sCampo & " from " & sTabla
            dr = oOLECMD.ExecuteReader()
            dr.Close()
        Catch ex As Exception
            fControlCampo = False
        End Try

    End Function

    ''' <summary>
    ''' Same probe as fControlCampo but on count(*): any exception, not only a missing table, yields
    ''' False.
    ''' </summary>
    Public Function fControlTabla(ByVal sTabla As String, ByVal CNX As OleDb.OleDbConnection) As Boolean
        Dim oOLECMD As New OleDbCommand()
        fControlTabla = True

        Try
            oOLECMD.CommandText = "Select count(*) from " & sTabla
            oOLECMD.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            ' Closing the reader at once frees the shared connection for the command that
            ' fControlBD issues next.
            oOLECMD.ExecuteReader().Close()
        Catch ex As Exception
            fControlTabla = False
        End Try

    End Function

    ''' <summary>
    ''' Returns the row count of personas, or 0 after showing an error if the query fails.
    ''' </summary>
    Public Function fCantidadLegajos(ByVal CNX As OleDbConnection) As Integer

        Dim oOLECMD As New OleDbCommand()
        Dim oDR As OleDbDataReader
        fCantidadLegajos = 0

        Try
            oOLECMD.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            oOLECMD.CommandText = " select count(*) as CANT from personas"
            oDR = oOLECMD.ExecuteReader

            ' count(*) yields a single row, so the loop assigns once. The alias CANT is read as
            ' "cant", which works because the reader's name lookup falls back to case-insensitive
            ' matching.
            While oDR.Read
                fCantidadLegajos = oDR.Item("cant")
            End While

            oDR.Close()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". CMD: " & oOLECMD.CommandText, "Rutina fCantidadLegajos", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Writes one audit row and returns True; on any error it shows sRutina in the message caption
    ''' to identify the caller and returns False.
    ''' </summary>
    Public Function fGrabarAuditoria(ByVal auxAuditor As cAuditoria, ByVal fCNX As OleDb.OleDbConnection, ByVal sRutina As String) As Boolean

        Dim oOLECMD As New OleDbCommand()
        Dim auxSql As String
        Try
            oOLECMD.Connection = fCNX
            If fCNX.State = ConnectionState.Closed Then fCNX.Open()
            If oSistemaCFG.tipoBD = bdSQL Then
                ' Format pads each part to two digits, so month 3 and minute 7 become "03" and
                ' "07". This produces yyyy-mm-dd hh:mi:ss text, which SQL Server's CONVERT style
                ' 120 parses independently of regional settings.
                auxSql = auxAuditor.Fecha.Year & "-" & Format(auxAuditor.Fecha.Month, "00") & "-" & Format(auxAuditor.Fecha.Day, "00") & " " & Format(auxAuditor.Fecha.Hour, "00") & ":" & Format(auxAuditor.Fecha.Minute, "00") & ":" & Format(auxAuditor.Fecha.Second, "00")      'mes dia hora minutos segundos
                ' OLE DB parameters are positional "?" marks; the "@" names are ignored, so
                ' AddWithValue calls must stay in column order with the date first.
                oOLECMD.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) values ( convert(datetime,?,120), ?,?,?,?,?)"
                oOLECMD.Parameters.AddWithValue("@fecha", auxSql)
            Else
                oOLECMD.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) values (?, ?,?,?,?,?)"
                ' For non-SQL databases the date goes as CStr text in the current culture's
                ' format, and the provider converts it.
                oOLECMD.Parameters.AddWithValue("@fecha", CStr(auxAuditor.Fecha))
            End If
            oOLECMD.Parameters.AddWithValue("@usuario", auxAuditor.Usuario)
            ' Prefixing "" turns a Nothing field into an empty string, so each text parameter
            ' always carries a value.
            oOLECMD.Parameters.AddWithValue("@funcion", "" & auxAuditor.Funcion)
            oOLECMD.Parameters.AddWithValue("@antes", "" & auxAuditor.Antes)
            oOLECMD.Parameters.AddWithValue("@despues", "" & auxAuditor.Despues)
            oOLECMD.Parameters.AddWithValue("@operacion", "" & auxAuditor.Operacion)
            oOLECMD.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show("Error al grabar auditoria: " & ex.Message, "Rutina fGrabarAuditoria llamada desde " & sRutina, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try

    End Function


End Module

''' <summary>
''' Value type with paired fields whose types differ: Fecha is Double while OtraFecha is DateTime,
''' and legajos is Integer while OtroLegajos is Double. Nothing in this module reads or writes it.
''' </summary>
Public Structure sLlaveProteccion
    Public Serie As String
    Public Modulo As Integer
    Public Fecha As Double
    Public legajos As Integer
    Public OtraFecha As DateTime
    Public OtroSerie As String
    Public OtroModulo As Integer
    Public OtroLegajos As Double
End Structure
