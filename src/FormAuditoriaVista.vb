''' <summary>
''' Form whose only behavior here is closing itself when btnSalir is clicked.
''' </summary>
Public Class FormAuditoriaVista

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
