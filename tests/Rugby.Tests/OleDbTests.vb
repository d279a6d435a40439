''' <summary>What the code relies on from OLE DB, through the program's own General functions.</summary>
Public Class OleDbTests

    ''' <summary>
    ''' Calls the program's data functions directly on oCNX, with no screen involved.
    ''' </summary>
    <Fact>
    Public Sub PositionalParametersAreTypedByTheServerAndCountTheRowsTheyChange()
        BaseNueva()
        EnUI(Sub()
                 Dim f = Principal()
                 Dim oSer As New cSereno
                 oSer.Inicializar()
                 oSer.Apynom = "Gomez, Juan"
                 oSer.Documento = "20123456"
                 oSer.telefono = "4444-5555"
                 ' A result of 0 means success, and the new id is written back into oSer.idSereno.
                 Assert.Equal(0, fAltaSereno(oCNX, oSer))
                 Assert.True(oSer.idSereno > 0)
                 Dim oLeido = fBuscarSereno(oSer.idSereno, oCNX)
                 Assert.Equal("Gomez, Juan", oLeido.Apynom)
                 Assert.Equal("4444-5555", oLeido.telefono)
                 ' The same document again is refused by the duplicate check.
                 Assert.Equal(-5, fAltaSereno(oCNX, New cSereno With {.Apynom = "Otro", .Documento = "20123456"}))
                 ' An update counts the rows it changed: none for an id that does not exist.
                 oLeido.idSereno = 999
                 Assert.Equal(eDESCONOCIDO, fEditarSereno(oCNX, oLeido))
                 ' A number sent as text goes into an integer column.
                 Dim oReloj As New cRegistrador
                 oReloj.Inicializar()
                 oRegistrador = oReloj
                 oReloj.Descripcion = "Porteria"
                 ' Numero is text here; the row stored further down holds it as the integer 7.
                 oReloj.Numero = "7"
                 ' Any positive result counts as success.
                 Assert.True(fAltaRegistrador(oCNX, oReloj) > 0)
                 Cerrar()
             End Sub)
        Assert.Empty(Mensajes)
        Assert.Equal(7, Valor("select numero from relojes where descripcion = 'Porteria'"))
    End Sub

    <Fact>
    Public Sub AuditRowsAreListedWithAQueryInsideTheOpenReader()
        BaseNueva()
        AltaUsuario("Perez", "Ana", "ana", "", "0")
        AltaUsuario("Diaz", "Luis", "luis", "", "0")
        EnUI(Sub()
                 Dim f = Principal()
                 For Each iUsuario In {1, 2}
                     Dim oAud As New cAuditoria With {.Usuario = iUsuario, .Fecha = Now, .Funcion = "Serenos", .Operacion = "Alta", .Despues = "id " & iUsuario, .Antes = ""}
                     ' Each call writes one audit row for users 1 and 2, and returns True when the
                     ' row is written.
                     Assert.True(fGrabarAuditoria(oAud, oCNX, "test"))
                 Next
                 Dim lv As New ListView
                 ' Ordering by idauditoria fixes the list order, so item 0 belongs to user 1
                 ' ("Perez, Ana").
                 pCargarListaAuditoria("select * from auditoria order by idauditoria", lv)
                 Assert.Equal(2, lv.Items.Count)
                 ' Subitem 1 shows the user's "surname, name" looked up for each row while the
                 ' reader is still open.
                 Assert.Equal("Perez, Ana", lv.Items(0).SubItems(1).Text)
                 Assert.Equal("Diaz, Luis", lv.Items(1).SubItems(1).Text)
                 ' The item text begins with the date as dd/MM/yyyy, so only the first ten
                 ' characters are compared.
                 Assert.Equal(Format(Now, "dd/MM/yyyy"), Left(lv.Items(0).Text, 10))
                 Cerrar()
             End Sub)
        Assert.Empty(Mensajes)
    End Sub
End Class
