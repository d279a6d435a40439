''' <summary>
''' Drives the watchman window (FormSerenos) and the rounds window (FormRondas) from the main
''' window's menu after logging in as admin. Each test starts from a database rebuilt by BaseNueva
''' and runs all its clicks inside one EnUI call. The helper functions open a form, add a row
''' through its buttons, and flatten the list view into one string, so a whole listing is checked by
''' one assert. Rows a test needs beforehand go in through Valor before the UI starts, and NoBorrar
''' adds a trigger that makes chosen deletes fail. Message boxes are answered by the UI thread's
''' timer, so any answer must be queued in Respuestas before the click that raises the box; the box
''' texts, rows and auditoria entries are checked after EnUI returns, when every window is closed.
''' </summary>
Public Class SerenosTests

    Private Shared Function Serenos(f As FormPrincipal) As FormSerenos
        Menu(f, f.btnSerenos)
        Return Rugby.My.MyProject.Forms.FormSerenos
    End Function

    ''' <summary>
    ''' The default 300 ms pump after Grabar gives the timer time to answer and record any box the
    ''' save shows before the next step runs.
    ''' </summary>
    Private Shared Sub Alta(s As FormSerenos, sNombre As String, sDoc As String)
        s.btnNuevo.PerformClick()
        s.txtApynom.Text = sNombre
        s.txtDoc.Text = sDoc
        s.btnGrabar.PerformClick()
        Esperar()
    End Sub

    ''' <summary>
    ''' Takes the second column of each row; names hold a comma themselves, so two rows read
    ''' "Acosta, Ana,Gomez, Juan".
    ''' </summary>
    Private Shared Function Lista(s As FormSerenos) As String
        Return String.Join(",", s.lvSerenos.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Function

    <Fact>
    Public Sub NewEditAndDeleteTheShownWatchmanAreListedAndAudited()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim s = Serenos(f)
                 Alta(s, "Gomez, Juan", "20111222")
                 Alta(s, "Acosta, Ana", "27333444")
                 ' Listed by name, not in the order added: Acosta comes before Gomez.
                 Assert.Equal("Acosta, Ana,Gomez, Juan", Lista(s))
                 ' Row 1 is Gomez; only the phone changes, so the stored phone later proves that
                 ' the edit reached the database.
                 Elegir(s.lvSerenos, 1)
                 s.tsmEditar.PerformClick()
                 s.txtTel.Text = "4444-5555"
                 s.btnGrabar.PerformClick()
                 Esperar()
                 ' Row 0 is Acosta, the one deleted, which leaves Gomez as the only row.
                 Elegir(s.lvSerenos, 0)
                 s.btnBorrar.PerformClick()
                 Esperar()
                 Assert.Equal("Gomez, Juan", Lista(s))
             End Sub)
        ' Exactly two boxes are expected in the whole run, the second being the deletion notice;
        ' the first is not checked.
        Assert.Equal({"Se ha borrado correctamente el sereno"}, Mensajes.Skip(1).ToArray())
        ' Only one row is left, so the scalar is Gomez's phone.
        Assert.Equal("4444-5555", Valor("select ser_telefono from serenos"))
        ' Audit rows in the order written: two adds, the edit, then the delete.
        Assert.Equal("Alta,Alta,Edicion,Baja", Valor("select string_agg(aud_operacion, ',' order by idauditoria) from auditoria where aud_funcion = 'Serenos'"))
    End Sub

    <Fact>
    Public Sub AnEmptyNameOrDocumentIsRefused()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim s = Serenos(f)
                 ' Each Alta leaves one field empty; the default OK answers each refusal, and the
                 ' next Alta starts again from Nuevo.
                 Alta(s, "", "20111222")
                 Alta(s, "Gomez, Juan", "")
             End Sub)
        Assert.Equal({"Debe escribir el nombre de la persona.", "Debe ingresar el numero de documento."}, Mensajes.ToArray())
        ' count(*) comes back as a 64-bit integer, hence 0L.
        Assert.Equal(0L, Valor("select count(*) from serenos"))
    End Sub

    <Fact>
    Public Sub SortsByDocumentAndDeletesTheCheckedOnes()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim s = Serenos(f)
                 Alta(s, "Gomez, Juan", "30000000")
                 Alta(s, "Acosta, Ana", "27333444")
                 ' The documents 30000000, 27333444 and 10000000 are added in that order.
                 Alta(s, "Zarate, Luis", "10000000")
                 ' The header is a label without PerformClick, so Clic raises its Click through
                 ' OnClick; ascending by document gives Zarate, Acosta, Gomez.
                 Clic(s.lblDocumento)
                 Assert.Equal("Zarate, Luis,Acosta, Ana,Gomez, Juan", Lista(s))
                 ' Rows 0 and 2, Zarate and Gomez, are checked rather than chosen.
                 s.lvSerenos.Items(0).Checked = True
                 s.lvSerenos.Items(2).Checked = True
                 ' Queued before the click, this Yes answers the first box the delete shows;
                 ' otherwise that box would get its first button's answer.
                 Respuestas.Enqueue(DialogResult.Yes)
                 s.btnBorrar.PerformClick()
                 Esperar()
                 Assert.Equal("Acosta, Ana", Lista(s))
             End Sub)
        ' Only the last box is checked: the count of rows removed.
        Assert.Equal("Se han eliminado 2 serenos.", Mensajes.Last())
    End Sub

    <Fact>
    Public Sub ACheckedWatchmanThatCannotBeDeletedIsSkipped()
        BaseNueva()
        ' The rows are inserted by SQL, so they have no audit entries.
        Valor("insert into serenos (ser_apynom, ser_documento) values ('Acosta, Ana', '1'), ('Gomez, Juan', '2'), ('Zarate, Luis', '3')")
        ' The trigger raises 'en uso' for any delete of document '1', which is Acosta's row.
        NoBorrar("serenos", "old.ser_documento = '1'")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim s = Serenos(f)
                 For Each i As ListViewItem In s.lvSerenos.Items
                     i.Checked = True
                 Next
                 Respuestas.Enqueue(DialogResult.Yes)
                 s.btnBorrar.PerformClick()
                 Esperar()
                 ' The row whose delete failed stays listed.
                 Assert.Equal("Acosta, Ana", Lista(s))
             End Sub)
        ' After the first box, which takes the queued Yes, the failure is shown with PostgreSQL's
        ' raise_exception code P0001; the count then names only the two rows removed, so the loop
        ' goes on past the failed row.
        Assert.Equal({"Error = P0001: en uso", "Se han eliminado 2 serenos."}, Mensajes.Skip(1).ToArray())
    End Sub
End Class

Public Class RondasTests

    Private Shared Function Rondas(f As FormPrincipal) As FormRondas
        Menu(f, f.btnRondas)
        Return Rugby.My.MyProject.Forms.FormRondas
    End Function

    ''' <summary>
    ''' Builds one string per row from the second column on, with commas inside a row and semicolons
    ''' between rows: description, days, start, frequency, times, as in "Tarde,L,900,30,2".
    ''' </summary>
    Private Shared Function Lista(r As FormRondas) As String
        Return String.Join(";", r.lvRondas.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(x) x.Text))))
    End Function

    <Fact>
    Public Sub ANewRoundKeepsItsWatchmanRouteTimesAndDaysAndIsEditedAndDeleted()
        BaseNueva()
        Valor("insert into serenos (ser_apynom, ser_documento) values ('Gomez, Juan', '1'), ('Acosta, Ana', '2')")
        Valor("insert into recorridos (rec_descripcion, rec_tiempo) values ('Perimetro', 30), ('Deposito', 15)")
        ' Tarde points at sereno 2 and recorrido 2 and is written without the form, so it is
        ' listed but has no audit entry.
        Valor("insert into rondas (ron_descripcion, ron_sereno, ron_recorrido, ron_comienzo, ron_frecuencia, ron_veces, ron_dias) values ('Tarde', 2, 2, 900, 30, 2, 'L')")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim r = Rondas(f)
                 ' The shown round's watchman and route, picked from the lists after Nuevo.
                 r.btnNuevo.PerformClick()
                 r.txtDes.Text = "Noche"
                 r.cbSerenos.SelectedIndex = r.cbSerenos.Items.IndexOf("Acosta, Ana")
                 r.cbRecorridos.SelectedIndex = r.cbRecorridos.Items.IndexOf("Deposito")
                 r.txtCom.Text = "1320"
                 r.txtFre.Text = "60"
                 r.txtVec.Text = "8"
                 r.chkLunes.Checked = True
                 r.chkMiercoles.Checked = True
                 r.chkDomingo.Checked = True
                 r.btnGrabar.PerformClick()
                 Esperar()
                 ' Noche is listed ahead of Tarde, which was there first.
                 Assert.Equal("Noche,LID,1320,60,8;Tarde,L,900,30,2", Lista(r))
                 ' Nuevo runs before the row is chosen, so the asserts below show that choosing a
                 ' row sets the combo boxes and day checks from the stored round rather than
                 ' keeping what Nuevo left.
                 r.btnNuevo.PerformClick()
                 Elegir(r.lvRondas, 0)
                 Assert.Equal("Acosta, Ana", r.cbSerenos.Text)
                 Assert.Equal("Deposito", r.cbRecorridos.Text)
                 Assert.True(r.chkLunes.Checked And r.chkMiercoles.Checked And r.chkDomingo.Checked)
                 Assert.False(r.chkMArtes.Checked Or r.chkJueves.Checked Or r.chkViernes.Checked Or r.chkSabado.Checked)
                 r.tsmEditar.PerformClick()
                 r.txtVec.Text = "6"
                 r.chkSabado.Checked = True
                 r.btnGrabar.PerformClick()
                 Esperar()
                 Assert.Equal("Noche,LISD,1320,60,6;Tarde,L,900,30,2", Lista(r))
                 ' No answer is queued, so any box this delete shows gets its first button; the
                 ' shown round Noche goes and Tarde stays.
                 r.btnBorrar.PerformClick()
                 Esperar()
                 Assert.Equal("Tarde,L,900,30,2", Lista(r))
             End Sub)
        ' Only Noche's three operations appear; the SQL-inserted Tarde adds none.
        Assert.Equal("Alta,Edicion,Baja", Valor("select string_agg(aud_operacion, ',' order by idauditoria) from auditoria where aud_funcion = 'Rondas'"))
    End Sub

    <Fact>
    Public Sub ARoundWithoutAStartTimeIsRefused()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim r = Rondas(f)
                 r.btnNuevo.PerformClick()
                 r.txtDes.Text = "Noche"
                 r.txtFre.Text = "60"
                 r.txtVec.Text = "8"
                 r.btnGrabar.PerformClick()
                 Esperar()
                 ' Grabar is still enabled after the refusal, so the form stays ready to save
                 ' again.
                 Assert.True(r.btnGrabar.Enabled)
             End Sub)
        ' The start is empty while frequency and times are numeric, and this one message covers
        ' all three fields.
        Assert.Equal({"Debe escribir comienzo, frecuencia y veces con numeros."}, Mensajes.ToArray())
        Assert.Equal(0L, Valor("select count(*) from rondas"))
    End Sub

    <Fact>
    Public Sub SortsByAColumn()
        BaseNueva()
        ' Both rounds point at sereno 1 and recorrido 1, which this test never inserts; the list
        ' still loads and no box is shown.
        Valor("insert into rondas (ron_descripcion, ron_sereno, ron_recorrido, ron_comienzo, ron_frecuencia, ron_veces, ron_dias) values ('Tarde', 1, 1, 900, 30, 2, 'LMIJV'), ('Noche', 1, 1, 1320, 60, 8, 'SD')")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Dim r = Rondas(f)
                 ' Before any sort, Noche, inserted second, comes first.
                 Assert.Equal("Noche", r.lvRondas.Items(0).SubItems(1).Text)
                 ' Sorting by the ID column brings Tarde, inserted first, to the top.
                 Clic(r.lblID)
                 Assert.Equal("Tarde", r.lvRondas.Items(0).SubItems(1).Text)
             End Sub)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub RecorridosFollowsItsListAfterARoundIsChosen()
        BaseNueva()
        Valor("insert into recorridos (rec_descripcion, rec_tiempo) values ('Perimetro', 30), ('Deposito', 15)")
        Valor("insert into rondas (ron_descripcion, ron_sereno, ron_recorrido, ron_comienzo, ron_frecuencia, ron_veces, ron_dias) values ('Tarde', 1, 1, 900, 30, 2, 'L')")
        EnUI(Sub()
                 Dim f = Principal()
                 Ingresar(f, "admin", "")
                 Menu(f, f.btnRecorridos)
                 Dim rec = Rugby.My.MyProject.Forms.FormRecorridos
                 ' Recorridos is opened first and a round is chosen next; row 1 of the Recorridos
                 ' list must still fill that form's own description with Perimetro.
                 Dim r = Rondas(f)
                 Elegir(r.lvRondas, 0)
                 Elegir(rec.lvRecorridos, 1)
                 Assert.Equal("Perimetro", rec.txtDes.Text)
             End Sub)
    End Sub
End Class
