''' <summary>
''' Covers the screens for touch points, routes and records. The touch and route tests create, edit
''' and delete entries through the form, one of them refused on purpose, and then check the audit
''' trail. string_agg ordered by idauditoria turns that trail into one comma list, which shows that
''' a refused save writes no audit row. The records test seeds the tables directly and checks how
''' each list row is formatted.
''' </summary>
Public Class TouchsTests

    Private Shared Function Lista(t As FormTouchs) As String
        ' Joins the description and number of each row with a comma, and the rows with semicolons.
        Return String.Join(";", t.lvTouchs.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "," & i.SubItems(2).Text))
    End Function

    <Fact>
    Public Sub ATouchIsCreatedEditedAndDeletedWithItsAudit()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Menu(f, f.btnTouch)
                 Dim t = Rugby.My.MyProject.Forms.FormTouchs
                 ' The third entry repeats "Porton", so it is refused, and that refusal is the
                 ' first message.
                 For Each a In {({"Porton", "1A2B"}), ({"Deposito", "3C4D"}), ({"Porton", "5E6F"})}
                     t.btnNuevo.PerformClick()
                     t.txtDes.Text = a(0)
                     t.txtTouch.Text = a(1)
                     t.btnGrabar.PerformClick()
                     Esperar()
                 Next
                 ' Cancel leaves the form after the refused third save, before the list is
                 ' checked.
                 t.btnCancelar.PerformClick()
                 Assert.Equal("Deposito,3C4D;Porton,1A2B", Lista(t))
                 ' The list is sorted by description, so index 1 is "Porton" (1A2B).
                 Elegir(t.lvTouchs, 1)
                 t.btnEditar.PerformClick()
                 t.txtTouch.Text = "7A8B"
                 t.btnGrabar.PerformClick()
                 Esperar()
                 Assert.Equal("Deposito,3C4D;Porton,7A8B", Lista(t))
                 Elegir(t.lvTouchs, 0)
                 t.btnBorrar.PerformClick()
                 Esperar()
                 Assert.Equal("Porton,7A8B", Lista(t))
             End Sub)
        Assert.Equal("Ya existe un punto de control con esa descripcion.", Mensajes(0))
        ' Two saves, one edit and one delete were audited; the refused save left no audit row.
        Assert.Equal("Alta,Alta,Edicion,Baja", Valor("select string_agg(aud_operacion, ',' order by idauditoria) from auditoria where aud_funcion = 'Puntos de control'"))
    End Sub
End Class

Public Class RecorridosTests

    Private Shared Function Lista(r As FormRecorridos) As String
        Return String.Join(";", r.lvRecorridos.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Function

    <Fact>
    Public Sub ARouteIsCreatedEditedAndDeletedWithItsAudit()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Menu(f, f.btnRecorridos)
                 Dim r = Rugby.My.MyProject.Forms.FormRecorridos
                 r.btnNuevo.PerformClick()
                 r.txtDes.Text = "Perimetro"
                 ' Text that is not a number in minutes is refused, and saving again with "30" on
                 ' the same form succeeds.
                 r.txtTiempo.Text = "media hora"
                 r.btnGrabar.PerformClick()
                 r.txtTiempo.Text = "30"
                 r.btnGrabar.PerformClick()
                 Esperar()
                 r.btnNuevo.PerformClick()
                 r.txtDes.Text = "Deposito"
                 r.txtTiempo.Text = "15"
                 r.btnGrabar.PerformClick()
                 Esperar()
                 Assert.Equal("Deposito;Perimetro", Lista(r))
                 ' Index 1 is "Perimetro", and selecting it loads its time into the form.
                 Elegir(r.lvRecorridos, 1)
                 Assert.Equal("30", r.txtTiempo.Text)
                 r.btnEditar.PerformClick()
                 r.txtDes.Text = "Perimetro Norte"
                 r.txtTiempo.Text = "40"
                 r.btnGrabar.PerformClick()
                 Esperar()
                 ' Checking "Deposito" and answering Yes deletes it.
                 r.lvRecorridos.Items(0).Checked = True
                 Respuestas.Enqueue(DialogResult.Yes)
                 r.btnBorrar.PerformClick()
                 Esperar()
                 Assert.Equal("Perimetro Norte", Lista(r))
             End Sub)
        Assert.Equal("Debe ingresar el tiempo del recorrido en minutos.", Mensajes(0))
        Assert.Equal(40, Valor("select rec_tiempo from recorridos"))
        ' Only the accepted save of "Perimetro" is audited, not the refused one.
        Assert.Equal("Alta,Alta,Edicion,Baja", Valor("select string_agg(aud_operacion, ',' order by idauditoria) from auditoria where aud_funcion = 'Recorridos'"))
    End Sub
End Class

Public Class FichadasTests

    <Fact>
    Public Sub RecordsAreListedWithTheirTouchAndDevice()
        BaseNueva()
        Valor("insert into relojes (descripcion, numero) values ('Porteria', 5)")
        Valor("insert into touchs (descripcion, numero) values ('Porton', '1A2B')")
        ' The second record's touch '9F9F' has no row in touchs.
        Valor("insert into fichadas (idreloj, numeroreloj, fechatexto, horatexto, horaminutos, touch, evento) values (1, '05', '20261215', '08:30', 510, '1A2B', 30), (1, '05', '20261215', '09:00', 540, '9F9F', 31)")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Menu(f, f.btnFichadas)
                 Dim lv = Rugby.My.MyProject.Forms.FormFichadas.lvFichadas
                 ' Skip(1) drops the first column. fechatexto '20261215' shows as 15/12/2026, and
                 ' the touch is shown with its description and the device.
                 Assert.Equal({"15/12/2026", "08:30", "1A2B", "Porton", "05", "Porteria", "Habilitada"}, lv.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(x) x.Text).ToArray())
                 ' A touch that is not in touchs gets an empty description and "inHabilitada".
                 Assert.Equal({"", "inHabilitada"}, {lv.Items(1).SubItems(4).Text, lv.Items(1).SubItems(7).Text})
             End Sub)
        Assert.Empty(Mensajes)
    End Sub
End Class
