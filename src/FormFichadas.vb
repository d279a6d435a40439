Public Class FormFichadas

    ''' <summary>
    ''' Lists the records of table fichadas with the description of their touch and device, named
    ''' as pCargarRegistraciones reads them.
    ''' </summary>
    Private Sub FormFichadas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pCargarRegistraciones("select f.idfichada, f.fechatexto, f.horatexto, f.touch, f.numeroReloj, f.evento, " &
                              "coalesce(t.descripcion, '') as ""t.descripcion"", coalesce(r.descripcion, '') as ""r.descripcion"" " &
                              "from fichadas f left join touchs t on t.numero = f.touch left join relojes r on r.idreloj = f.idReloj " &
                              "order by f.fechatexto, f.horatexto", False, lvFichadas)
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
