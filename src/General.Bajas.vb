Imports System.Data.OleDb

Partial Module General

    ''' <summary>
    ''' Deletes from sTabla each row whose sCampoID is the row's first column, and writes an audit
    ''' row (Funcion sFuncion, Operacion Baja) for each with the row's texts as Antes. Returns how
    ''' many were deleted; an error is shown and stops the rest.
    ''' </summary>
    Public Function fBorrarFilas(ByVal aFilas As IEnumerable(Of ListViewItem), ByVal sTabla As String, ByVal sCampoID As String, ByVal sFuncion As String) As Integer
        Dim oAudi As New cAuditoria With {.Usuario = oUsuarioLogueado.id, .Fecha = Now, .Funcion = sFuncion, .Operacion = msgDEL}
        Dim cmd As New OleDbCommand("delete from " & sTabla & " where " & sCampoID & " = ?", oCNX)
        Dim j As Integer = 0
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            For Each oFila As ListViewItem In aFilas
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@id", oFila.Text)
                cmd.ExecuteNonQuery()
                oAudi.Antes = "id: " & String.Join("; ", oFila.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))
                fGrabarAuditoria(oAudi, oCNX, "fBorrarFilas")
                j += 1
            Next
        Catch ex As OleDbException
            MessageBox.Show("Error = " & ex.Message, "Rutina fBorrarFilas", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return j
    End Function

End Module
