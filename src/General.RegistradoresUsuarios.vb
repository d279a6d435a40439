Imports Rugby.Funciones
Imports System.Data.Sql
Imports System.Data.OleDb

Partial Module General

#Region "Funciones"


    ''' <summary>
    ''' Runs the given query and returns the ID column of the last row it reads. If there are no
    ''' rows the result is -1, so rows with IDs 3 and then 7 return 7. On any exception the query
    ''' text is shown in a message box, and whatever iId held at that moment is returned. The
    ''' caller's connection is opened if it is closed and left open afterwards.
    ''' </summary>
    Function fBuscarID( _
                         ByVal sComando As String, _
                         ByVal ocnx As OleDb.OleDbConnection) As Long

        Dim ocmd As New OleDbCommand
        Dim odr As OleDbDataReader
        Dim iId As Long = -1

        Try
            If ocnx.State = ConnectionState.Closed Then ocnx.Open()
            ocmd.Connection = ocnx
            ocmd.CommandText = sComando
            odr = ocmd.ExecuteReader
            While odr.Read
                ' Each row overwrites the previous value, so a query that matches several rows
                ' yields the last one rather than the first.
                iId = odr.Item("ID")
            End While
            odr.Close()

        Catch ex As Exception
            MessageBox.Show("Error = " & ex.Message & ". cmd: " & sComando, _
                "Rutina fBuscarID", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        fBuscarID = iId
    End Function

    ''' <summary>
    ''' Returns the Descripcion column of the first row the query produces, or an empty string when
    ''' there is no row, the column is DBNull, or an exception was shown to the user.
    ''' </summary>
    Function fBuscarDescripcion(ByVal sComando As String, _
                                ByVal oCNX As OleDb.OleDbConnection) As String

        Dim ocmd As New OleDbCommand
        Dim odr As OleDbDataReader
        Dim sDescripcion As String = ""

        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            ocmd.Connection = oCNX
            ocmd.CommandText = sComando
            odr = ocmd.ExecuteReader
            While odr.Read
                If Not IsDBNull(odr.Item("Descripcion")) Then
                    sDescripcion = odr.Item("Descripcion")
                End If
                ' Leaves after the first row, so later rows are never read. This differs from
                ' fBuscarID, which keeps the last row.
                Exit While
            End While
            odr.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return sDescripcion
        End Try
        Return sDescripcion
    End Function

    ''' <summary>
    ''' Rebuilds the columns of the ListView and fills it with one item per row of sSeleccion, using
    ''' the oCNX connection. The query must return idreloj, descripcion, numero, modelo, serie,
    ''' velocidad and archivo. There is no Try here, so a database error propagates to the caller
    ''' after the columns and items have been cleared.
    ''' </summary>
    Public Sub pCargarListaRegistradores(ByVal sSeleccion As String, _
                                         ByVal lvRegistradores As ListView)

        Dim ocmd As New OleDbCommand
        Dim odr As OleDbDataReader
        Dim iCont As Integer

        ' Columns are cleared and re-added on every call, so calling the routine repeatedly on the
        ' same ListView never duplicates headers.
        lvRegistradores.Columns.Clear()
        lvRegistradores.Columns.Add("ID", 40, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Descripcion", 120, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Numero", 55, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Modelo", 65, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Puerto", 50, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Velocidad", 70, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Archivo", 400, HorizontalAlignment.Left)
        lvRegistradores.View = View.Details

        ocmd.CommandText = sSeleccion
        ocmd.Connection = oCNX
        If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        lvRegistradores.Items.Clear()
        odr = ocmd.ExecuteReader
        iCont = 0
        While odr.Read
            Dim itmTemp As ListViewItem = New ListViewItem()
            ' The ID becomes the item text, which is column 0. Each subitem added below fills the
            ' next header in order: Descripcion, Numero, Modelo, Puerto, Velocidad and Archivo.
            itmTemp.Text = odr.Item("idreloj")
            ' Every field adds exactly one subitem, either its value or an empty string. This
            ' keeps the subitem positions aligned with the headers and guarantees that SubItems(1)
            ' to SubItems(6) exist for the coloring below.
            If Not IsDBNull(odr.Item("descripcion")) Then
                itmTemp.SubItems.Add(odr.Item("descripcion"))
            Else
                itmTemp.SubItems.Add("")
            End If
            If Not IsDBNull(odr.Item("numero")) Then
                itmTemp.SubItems.Add(odr.Item("numero"))
            Else
                itmTemp.SubItems.Add("")
            End If
            If Not IsDBNull(odr.Item("modelo")) Then
                ' The stored modelo value is passed through fTextoModelo before display, so the
                ' list does not show the raw column value.
                itmTemp.SubItems.Add(fTextoModelo(odr.Item("modelo")))
            Else
                itmTemp.SubItems.Add("")
            End If
            If Not IsDBNull(odr.Item("serie")) Then
                ' The serie column is shown under the header added as Puerto.
                itmTemp.SubItems.Add(odr.Item("serie"))
            Else
                itmTemp.SubItems.Add("")
            End If
            If Not IsDBNull(odr.Item("velocidad")) Then
                itmTemp.SubItems.Add(odr.Item("velocidad"))
            Else
                itmTemp.SubItems.Add("")
            End If
            If Not IsDBNull(odr.Item("archivo")) Then
                itmTemp.SubItems.Add(odr.Item("archivo"))
            Else
                itmTemp.SubItems.Add("")
            End If
            ' When fEsImpar is true for the zero-based row counter, the item and all six subitems
            ' get a LightGray background. Each subitem is colored separately because the item's
            ' BackColor alone does not cover the subitem cells.
            If fEsImpar(iCont) Then
                itmTemp.BackColor = Color.LightGray
                itmTemp.SubItems(1).BackColor = Color.LightGray
                itmTemp.SubItems(2).BackColor = Color.LightGray
                itmTemp.SubItems(3).BackColor = Color.LightGray
                itmTemp.SubItems(4).BackColor = Color.LightGray
                itmTemp.SubItems(5).BackColor = Color.LightGray
                itmTemp.SubItems(6).BackColor = Color.LightGray
            End If
            lvRegistradores.Items.Add(itmTemp)
            iCont += 1
        End While
        odr.Close()
    End Sub

    ''' <summary>
    ''' Inserts a new row into relojes unless another row already has the same descripcion, then
    ''' returns the new idreloj read back by that descripcion. The duplicate case returns eDES and
    ''' an OleDbException returns eDESCONOCIDO. Other exception types are not caught here.
    ''' </summary>
    Function fAltaRegistrador(ByVal CNX As OleDbConnection, _
                                 ByVal Registrador As cRegistrador) As Integer
        Dim cmd As New OleDbCommand
        Dim odr As OleDbDataReader
        Dim resultado As Integer = 0

        cmd.Connection = CNX

        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            cmd.CommandText = "select * from relojes where descripcion = ?"
            cmd.Parameters.Clear()
            ' OleDb binds the ? placeholders by position, not by name. The parameter names are
            ' only labels, so the order of AddWithValue calls must match the order of the ? marks.
            ' If(x, "") passes an empty string in place of Nothing.
            cmd.Parameters.AddWithValue("@descripcion", If(Registrador.Descripcion, ""))
            odr = cmd.ExecuteReader
            While odr.Read
                ' The early return on the next check works only if eDES is negative. Any matching
                ' row marks the description as taken.
                resultado = eDES
            End While
            odr.Close()

            If resultado < 0 Then Return resultado

            cmd.CommandText = "insert into relojes (descripcion, numero, serie, velocidad, archivo,modelo) values (?, ?, ?, ?,?,?)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@descripcion", If(Registrador.Descripcion, ""))
            ' Numero and Velocidad are passed as they are, without the Nothing substitution used
            ' for the text fields.
            cmd.Parameters.AddWithValue("@numero", Registrador.Numero)
            cmd.Parameters.AddWithValue("@serie", If(Registrador.Serie, ""))
            cmd.Parameters.AddWithValue("@velocidad", Registrador.Velocidad)
            cmd.Parameters.AddWithValue("@archivo", If(Registrador.Archivo, ""))
            cmd.Parameters.AddWithValue("@modelo", If(Registrador.modelo, ""))

            ' ExecuteNonQuery returns the affected row count, normally 1 for this insert. When
            ' oSistemaCFG.tipoBD is bdPG, a negative count is treated as 0 so that the read-back
            ' still runs.
            resultado = cmd.ExecuteNonQuery
            If resultado < 0 And oSistemaCFG.tipoBD = bdPG Then resultado = 0
            If Not resultado < 0 Then
                cmd.CommandText = "select * from relojes where descripcion =  ?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@descripcion", If(Registrador.Descripcion, ""))
                odr = cmd.ExecuteReader
                While odr.Read
                    ' This replaces the row count with the generated idreloj. For example, a count
                    ' of 1 becomes 42 when the new row got idreloj 42. If several rows share the
                    ' description, the last one read wins.
                    resultado = odr.Item("idreloj")
                End While
            End If
            ' When the count stayed negative (a non-bdPG database), no second reader was opened.
            ' In that case this Close acts on the reader already closed above, and the negative
            ' count is returned.
            odr.Close()
            Return resultado

        Catch ex As OleDbException
            resultado = eDESCONOCIDO
            MessageBox.Show(ex.Message)
            MessageBox.Show(cmd.CommandText)
            Return resultado
        End Try


    End Function

    ''' <summary>
    ''' Updates the relojes row with IDRegistrador unless a different row already has the same
    ''' descripcion, which returns eDES. It returns 0 on success and eDESCONOCIDO on an
    ''' OleDbException. It works through oCNX; the CNX argument is not used.
    ''' </summary>
    Function fModificarRegistrador(ByVal CNX As OleDbConnection, _
                                   ByVal Registrador As cRegistrador) As Integer
        Dim cmd As New OleDbCommand
        Dim odr As OleDbDataReader
        Dim resultado As Integer = 0
        cmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            ' "not idreloj = ?" excludes the row being edited, so saving a record without changing
            ' its description does not count as a duplicate.
            cmd.CommandText = "select * from relojes where descripcion = ? and not idreloj = ?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@descripcion", If(Registrador.Descripcion, ""))
            cmd.Parameters.AddWithValue("@idreloj", Registrador.IDRegistrador)
            odr = cmd.ExecuteReader
            While odr.Read
                resultado = eDES
            End While
            odr.Close()
            If resultado < 0 Then Return resultado
            cmd.CommandText = "update relojes set descripcion = ?, numero = ?, " & "serie = ?, modelo = ?, velocidad = ?, archivo = ? where idreloj = ?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@descripcion", If(Registrador.Descripcion, ""))
            ' Numero is trimmed here before saving, whereas the insert in fAltaRegistrador stores
            ' it untrimmed.
            cmd.Parameters.AddWithValue("@numero", Trim(Registrador.Numero))
            cmd.Parameters.AddWithValue("@serie", If(Registrador.Serie, ""))
            cmd.Parameters.AddWithValue("@modelo", If(Registrador.modelo, ""))
            cmd.Parameters.AddWithValue("@velocidad", Registrador.Velocidad)
            cmd.Parameters.AddWithValue("@archivo", If(Registrador.Archivo, ""))
            ' The idreloj parameter is added last because its ? is the last placeholder in the
            ' update text. Positional binding would put values in the wrong columns if this order
            ' changed.
            cmd.Parameters.AddWithValue("@idreloj", Registrador.IDRegistrador)

            resultado = cmd.ExecuteNonQuery
            ' Any non-negative count, including 0 when no row has that id, returns 0. Only a
            ' negative count reaches the next lines, where it becomes 0 for bdPG and is otherwise
            ' returned as it is.
            If Not resultado < 0 Then Return 0
            If resultado < 0 And oSistemaCFG.tipoBD = bdPG Then resultado = 0
            Return resultado

        Catch ex As OleDbException
            resultado = eDESCONOCIDO
            MessageBox.Show("Rutina de modificar registrador. Error: " & ex.Message)
            MessageBox.Show(cmd.CommandText)
            Return resultado
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the ListView columns as ID, Apellido, Nombre and Usuario, then adds one item per
    ''' row of sSeleccion on oCNX. Rows need IdUsuario, Apellido, Nombre and Login. Errors are
    ''' caught and shown as a warning, leaving whatever items were added so far.
    ''' </summary>
    Public Sub pCargarListaUsuarios(ByVal sSeleccion As String, ByVal lvUsuarios As ListView)

        Dim ocmd As New OleDbCommand
        Dim odr As OleDbDataReader
        Dim iCont As Integer

        lvUsuarios.Columns.Clear()
        lvUsuarios.Columns.Add("ID", 40, HorizontalAlignment.Left)
        lvUsuarios.Columns.Add("Apellido", 130, HorizontalAlignment.Left)
        lvUsuarios.Columns.Add("Nombre", 130, HorizontalAlignment.Left)
        lvUsuarios.Columns.Add("Usuario", 200, HorizontalAlignment.Left)

        lvUsuarios.View = View.Details
        Try
            ocmd.CommandText = sSeleccion
            ocmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            lvUsuarios.Items.Clear()
            odr = ocmd.ExecuteReader
            iCont = 0
            While odr.Read
                Dim itmTemp As ListViewItem = New ListViewItem()
                ' The Login field is placed in the column labelled Usuario. As with the other
                ' lists, each field adds exactly one subitem so that SubItems(1) to SubItems(3)
                ' exist for the coloring.
                itmTemp.Text = odr.Item("IdUsuario")
                If Not IsDBNull(odr.Item("Apellido")) Then
                    itmTemp.SubItems.Add(odr.Item("Apellido"))
                Else
                    itmTemp.SubItems.Add("")
                End If
                If Not IsDBNull(odr.Item("Nombre")) Then
                    itmTemp.SubItems.Add(odr.Item("Nombre"))
                Else
                    itmTemp.SubItems.Add("")
                End If
                If Not IsDBNull(odr.Item("Login")) Then
                    itmTemp.SubItems.Add(odr.Item("Login"))
                Else
                    itmTemp.SubItems.Add("")
                End If
                If fEsImpar(iCont) Then
                    itmTemp.BackColor = Color.LightGray
                    itmTemp.SubItems(1).BackColor = Color.LightGray
                    itmTemp.SubItems(2).BackColor = Color.LightGray
                    itmTemp.SubItems(3).BackColor = Color.LightGray
                End If

                lvUsuarios.Items.Add(itmTemp)
                iCont += 1
            End While
            odr.Close()

        Catch ex As Exception
            MessageBox.Show("Error armando la lsita de Usuarios. Error: " & ex.Message, "Rutina pCargarListaUsuarios", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Loads a cUsuario by login when sLogin is non-empty, otherwise by numeric ID. If no row
    ''' matches, id stays at the value left by inicializar. This routine treats that value as -1,
    ''' and changes it to -2 when the usuarios table has no rows at all. Callers can therefore tell
    ''' an unknown user apart from an empty table.
    ''' </summary>
    Function fBuscarDatosUsuario(ByVal CNX As OleDbConnection, _
                                 ByVal ID As Integer, _
                                 ByVal sLogin As String) As cUsuario

        Dim Usuario As New cUsuario
        Dim ocmd As New OleDbCommand
        Dim odr As OleDbDataReader = Nothing
        ' inicializar runs before the query, so the object returned on no match or after an error
        ' holds only those initial values.
        Usuario.inicializar()

        Try
            ' An empty sLogin selects the lookup by ID. The ID is inserted into the SQL text
            ' directly, while a login goes through a positional parameter.
            If sLogin = "" Then
                ocmd.CommandText = "select * from usuarios where idUsuario = " & ID
            Else
                ocmd.CommandText = "select * from usuarios where login = ?"
                ocmd.Parameters.AddWithValue("@login", sLogin)
            End If
            ocmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            odr = ocmd.ExecuteReader
            While odr.Read
                ' Apart from clave, permisoHabilitar and PermisoNumerar, the fields are assigned
                ' without a DBNull check. A NULL in any of them raises an exception, which the
                ' catch below reports with a hint about updating the database.
                Usuario.Apellido = odr.Item("apellido")
                If Not IsDBNull(odr.Item("clave")) Then
                    Usuario.Clave = odr.Item("clave")
                Else
                    Usuario.Clave = ""
                End If
                Usuario.id = odr.Item("idUsuario")
                Usuario.Login = odr.Item("login")
                Usuario.Nombre = odr.Item("nombre")
                Usuario.PermisoBorrar = odr.Item("PermisoBorrar")
                Usuario.PermisoCFG = odr.Item("PermisoCFG")
                Usuario.PermisoEquipos = odr.Item("PermisoEquipos")
                Usuario.PermisoFechaHora = odr.Item("PermisoFechaHora")
                Usuario.permisoFichadas = odr.Item("permisoFichadas")
                Usuario.PermisoInhabilitar = odr.Item("PermisoInhabilitar")
                ' A NULL permisoHabilitar or PermisoNumerar, as in a table where these columns
                ' were added later, becomes False instead of failing.
                If Not IsDBNull(odr.Item("permisoHabilitar")) Then
                    Usuario.permisoHabilitar = odr.Item("permisoHabilitar")
                Else
                    Usuario.permisoHabilitar = False
                End If
                If Not IsDBNull(odr.Item("PermisoNumerar")) Then
                    Usuario.permisoNumerar = odr.Item("PermisoNumerar")
                Else
                    Usuario.permisoNumerar = False
                End If
                Usuario.PermisoLeer = odr.Item("PermisoLeer")
                Usuario.PermisoReset = odr.Item("PermisoReset")
                Usuario.PermisoTouchs = odr.Item("PermisoTouchs")
                Usuario.PermisoUsuarios = odr.Item("PermisoUsuarios")
                ' The property permisoSereno is read from the column permisoSerenos. This name
                ' mapping must stay in step with the insert and update statements below.
                Usuario.permisoSereno = odr.Item("permisoSerenos")
                Usuario.permisoRecorridos = odr.Item("permisoRecorridos")
                Usuario.permisoRondas = odr.Item("permisoRondas")
                Usuario.permisoProcesar = odr.Item("permisoProcesar")
            End While
            odr.Close()
            ' Counting every row only happens when the lookup found nothing. For example, a
            ' missing login on a table with 5 users leaves id at -1, while the same login on an
            ' empty table gives -2.
            If Usuario.id = -1 Then
                ocmd.CommandText = "select * from usuarios"
                ocmd.Parameters.Clear()
                odr = ocmd.ExecuteReader
                Dim i As Integer = 0
                While odr.Read
                    i += 1
                End While
                odr.Close()
                If i = 0 Then
                    Usuario.id = -2
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha producidor el error: " & ex.Message & ". Es posible que necesite actuaizar la base de datos", "Rutina fBuscarDatosUsuario", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If odr IsNot Nothing Then odr.Close()
        End Try
        fBuscarDatosUsuario = Usuario
    End Function

    ''' <summary>
    ''' Inserts a user unless the login already exists, which returns eLOGIN. It then reads back and
    ''' returns the new idUsuario by login. Any exception is shown and gives eDESCONOCIDO.
    ''' </summary>
    Function fAltaUsuario(ByVal CNX As OleDbConnection, ByVal Usuario As cUsuario) As Integer
        Dim ocmd As New OleDbCommand
        Dim odr As OleDbDataReader
        Dim iResultado As Integer = 0

        Try
            ocmd.CommandText = "select * from usuarios where login = ?"
            ocmd.Parameters.Clear()
            ocmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))
            ocmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            odr = ocmd.ExecuteReader
            While odr.Read
                iResultado = eLOGIN
            End While
            odr.Close()
            If iResultado < 0 Then
                Return iResultado
            End If
            ' Only apellido, nombre, clave and login are ? parameters, bound in that order. The
            ' permission flags are written into the SQL as single-quoted text of each value. The
            ' column list and the value list must stay in the same order, with permisoSerenos fed
            ' from permisoSereno.
            ocmd.CommandText = "insert into usuarios (apellido, nombre, clave, login, " & _
                               "permisoCFG,  permisoUsuarios, permisoEquipos, permisoTouchs, permisoLeer, " & _
                               " permisoBorrar, permisofechaHora, permisoReset, permisoInhabilitar, " & _
                               " permisoFichadas, permisoHabilitar, permisoNumerar, permisoSerenos, " & _
                               " permisoRecorridos, permisoRondas, permisoProcesar) values (" & _
                                "?,?," & _
                                "?,?,'" & _
                                Usuario.PermisoCFG & "','" & Usuario.PermisoUsuarios & "','" & _
                                Usuario.PermisoEquipos & "','" & Usuario.PermisoTouchs & "','" & _
                                Usuario.PermisoLeer & "','" & Usuario.PermisoBorrar & "','" & _
                                Usuario.PermisoFechaHora & "','" & Usuario.PermisoReset & "','" & _
                                Usuario.PermisoInhabilitar & "','" & Usuario.permisoFichadas & "','" & _
                                Usuario.permisoHabilitar & "','" & Usuario.permisoNumerar & "','" & _
                                Usuario.permisoSereno & "','" & Usuario.permisoRecorridos & "','" & _
                                Usuario.permisoRondas & "','" & Usuario.permisoProcesar & "')"
            ocmd.Parameters.Clear()
            ocmd.Parameters.AddWithValue("@apellido", If(Usuario.Apellido, ""))
            ocmd.Parameters.AddWithValue("@nombre", If(Usuario.Nombre, ""))
            ocmd.Parameters.AddWithValue("@clave", If(Usuario.Clave, ""))
            ocmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))
            ocmd.ExecuteNonQuery()
            ' This resets the result before reading back. If the read-back finds no row, the
            ' routine returns 0 rather than an ID.
            iResultado = 0
            ocmd.CommandText = "select * from usuarios where login = ?"
            ocmd.Parameters.Clear()
            ocmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))
            odr = ocmd.ExecuteReader
            While odr.Read
                ' Login is the key for the read-back. The duplicate check above is what makes this
                ' row unique when the insert goes through this routine.
                iResultado = odr.Item("idUsuario")
            End While
            odr.Close()
        Catch ex As Exception
            iResultado = eDESCONOCIDO
            MessageBox.Show("Se ha producido el error: " & ex.Message & ". CMD: " & ocmd.CommandText, "Rutina fAltaUsuario", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        fAltaUsuario = iResultado
    End Function

    ''' <summary>
    ''' Updates the user with Usuario.id, returning eLOGIN if another user already has the same
    ''' login, 0 on success and eDESCONOCIDO on an OleDbException. The function name itself holds
    ''' the result.
    ''' </summary>
    Function fEditarUsuario(ByVal CNX As OleDbConnection, ByVal Usuario As cUsuario) As Integer
        Dim ocmd As New OleDbCommand
        fEditarUsuario = 0

        Try
            ocmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            ' "not idUsuario =" excludes the user being edited, so keeping one's own login is
            ' allowed.
            ocmd.CommandText = "select * from usuarios where login = ? and not idUsuario = " & Usuario.id
            ocmd.Parameters.Clear()
            ocmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))

            Dim odr As OleDbDataReader = ocmd.ExecuteReader
            While odr.Read
                fEditarUsuario = eLOGIN
            End While
            odr.Close()
            If fEditarUsuario < 0 Then
                Return fEditarUsuario
            End If
            ' Apellido, nombre and login are positional parameters, and the permission flags are
            ' inlined as quoted text. Some of these literals carry a trailing space inside the
            ' quotes, as in the value written for permisoEquipos.
            ocmd.CommandText = "update usuarios set apellido = ?, nombre = ?, login = ?, permisoCFG = '" & Usuario.PermisoCFG & "', permisoUsuarios = '" & Usuario.PermisoUsuarios & "', permisoEquipos = '" & Usuario.PermisoEquipos & " ', permisoTouchs = '" & Usuario.PermisoTouchs & "', permisoLeer = '" & Usuario.PermisoLeer & " ', permisoBorrar = '" & Usuario.PermisoBorrar & "', permisoFechaHora = '" & Usuario.PermisoFechaHora & " ', permisoReset = '" & Usuario.PermisoReset & "', permisoInhabilitar = '" & Usuario.PermisoInhabilitar & " ', permisoHabilitar = '" & Usuario.permisoHabilitar & " ', permisoNumerar = '" & Usuario.permisoNumerar & " ', permisoFichadas = '" & Usuario.permisoFichadas & "', permisoSerenos = '" & Usuario.permisoSereno & "', permisoRecorridos = '" & Usuario.permisoRecorridos & "', permisoRondas = '" & Usuario.permisoRondas & "', permisoPRocesar = '" & Usuario.permisoProcesar & "'"
            ocmd.Parameters.Clear()
            ocmd.Parameters.AddWithValue("@apellido", If(Usuario.Apellido, ""))
            ocmd.Parameters.AddWithValue("@nombre", If(Usuario.Nombre, ""))
            ocmd.Parameters.AddWithValue("@login", If(Usuario.Login, ""))
            ' The password column is only updated when cambioClave is True. Otherwise the stored
            ' clave stays as it is, even if Usuario.Clave holds something else.
            If Usuario.cambioClave = True Then
                ' The clause is appended after login's placeholder and before the WHERE, so the
                ' optional clave parameter is the fourth ? and the last one bound.
                ocmd.CommandText += ", clave = ?"
                ocmd.Parameters.AddWithValue("@clave", If(Usuario.Clave, ""))
            End If
            ' The WHERE clause must be appended after the optional clave clause. Adding it earlier
            ' would place ", clave = ?" after the condition and break the statement.
            ocmd.CommandText += " where idUsuario = " & Usuario.id
            ocmd.ExecuteNonQuery()
            fEditarUsuario = 0
        Catch ex As OleDbException
            fEditarUsuario = eDESCONOCIDO
            MessageBox.Show("Error en edicion de usuario. Error: " & ex.Message & " - CMD: " & ocmd.CommandText, "fEditarUsuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the columns as Id, Codigo and Descripcion and fills the ListView from sSeleccion on
    ''' oCNX. Rows need id, codigo and descripcion. Any exception is shown in a message box.
    ''' </summary>
    Public Sub pCargarListaGrupos(ByVal sSeleccion As String, ByVal oLista As ListView)

        Dim ocmd As New OleDbCommand
        Dim odr As OleDbDataReader
        ' iCont starts at the Integer default of 0, so the row coloring below follows the same
        ' zero-based counting as the other lists.
        Dim iCont As Integer

        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 100, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 380, HorizontalAlignment.Left)
        oLista.View = View.Details

        ocmd.CommandText = sSeleccion
        ocmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            odr = ocmd.ExecuteReader
            ' Items are cleared only after the reader has opened. If the query fails, the old
            ' items stay under the freshly rebuilt columns.
            oLista.Items.Clear()
            While odr.Read
                Dim itmTemp As ListViewItem = New ListViewItem()
                itmTemp.Text = odr.Item("id")
                If Not IsDBNull(odr.Item("codigo")) Then
                    itmTemp.SubItems.Add(odr.Item("codigo"))
                Else
                    itmTemp.SubItems.Add("")
                End If
                If Not IsDBNull(odr.Item("descripcion")) Then
                    itmTemp.SubItems.Add(odr.Item("descripcion"))
                Else
                    itmTemp.SubItems.Add("")
                End If
                ' Only SubItems(1) and SubItems(2) exist here because each row adds exactly two
                ' subitems, one for codigo and one for descripcion.
                If fEsImpar(iCont) Then
                    itmTemp.BackColor = Color.LightGray
                    itmTemp.SubItems(1).BackColor = Color.LightGray
                    itmTemp.SubItems(2).BackColor = Color.LightGray
                End If
                oLista.Items.Add(itmTemp)
                iCont += 1
            End While
            odr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Module
