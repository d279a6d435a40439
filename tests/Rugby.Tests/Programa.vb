Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as a user does: on one UI thread, against the test database made anew from
''' src/rugby.sql, answering its message boxes and keeping what they said.
''' </summary>
Public Module Programa
    Public ReadOnly Property Cadena As String = "Host=localhost;Database=rugby_test;Username=rugby;Password=rugby"
    Public ReadOnly Property Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Public ReadOnly Mensajes As New List(Of String)
    ''' <summary>Answers for the next message boxes; OK (or the first button) when empty.</summary>
    Public ReadOnly Respuestas As New Queue(Of DialogResult)

    Private ReadOnly oCola As New BlockingCollection(Of Action)
    Private oHilo As Thread

    ''' <summary>Runs accion on the UI thread and waits for it, passing on its failure.</summary>
    Public Sub EnUI(accion As Action)
        If oHilo Is Nothing Then
            oHilo = New Thread(Sub()
                                   Dim tmr As New System.Windows.Forms.Timer With {.Interval = 50}
                                   AddHandler tmr.Tick, AddressOf ContestarMensajes
                                   tmr.Start()
                                   For Each a As Action In oCola.GetConsumingEnumerable()
                                       a()
                                   Next
                               End Sub) With {.IsBackground = True}
            oHilo.SetApartmentState(ApartmentState.STA)
            oHilo.Start()
        End If
        Dim exError As Exception = Nothing
        Using listo As New ManualResetEventSlim
            oCola.Add(Sub()
                          Try
                              accion()
                          Catch ex As Exception
                              exError = ex
                          Finally
                              Cerrar()
                          End Try
                          listo.Set()
                      End Sub)
            listo.Wait()
        End Using
        If exError IsNot Nothing Then Throw New Exception(exError.Message, exError)
    End Sub

    Private Sub ContestarMensajes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim oTexto As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Mensajes.Add(If(oTexto Is Nothing, f.Text, CStr(oTexto.GetValue(f))))
            Dim aBotones = f.Controls.OfType(Of Button)().ToList()
            Dim r As DialogResult = If(Respuestas.Count > 0, Respuestas.Dequeue(), aBotones(0).DialogResult)
            Dim oBoton = aBotones.FirstOrDefault(Function(b) b.DialogResult = r Or b.Text.Replace("&", "") = r.ToString())
            If oBoton Is Nothing Then oBoton = aBotones(0)
            oBoton.PerformClick()
        Next
    End Sub

    ''' <summary>Pumps the UI for a while, so timers and message boxes run.</summary>
    Public Sub Esperar(Optional ms As Integer = 300)
        Dim fin As Date = Now.AddMilliseconds(ms)
        While Now < fin
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>Makes the test database anew from the shipped schema and points info.cfg at it.</summary>
    Public Sub BaseNueva()
        Using cnx As New NpgsqlConnection(Cadena)
            cnx.Open()
            Dim sEsquema As String = File.ReadAllText(Path.Combine(Carpeta, "..", "..", "..", "..", "..", "src", "rugby.sql"))
            Using cmd As New NpgsqlCommand("DROP SCHEMA public CASCADE; CREATE SCHEMA public; " & sEsquema, cnx)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        File.WriteAllText(Path.Combine(Carpeta, "info.cfg"), "tipoBD=PostgreSQL" & vbLf & "ServidorBD=localhost" & vbLf & "nombreBD=rugby_test" & vbLf & "usuarioBD=rugby" & vbLf & "claveBD=rugby" & vbLf)
        Mensajes.Clear()
        Respuestas.Clear()
    End Sub

    ''' <summary>Runs a query on the test database and gives back the first column of the first row.</summary>
    Public Function Valor(sql As String) As Object
        Using cnx As New NpgsqlConnection(Cadena)
            cnx.Open()
            Using cmd As New NpgsqlCommand(sql, cnx)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Makes each delete from sTabla of a row that meets sCondicion fail with the error "en uso".</summary>
    Public Sub NoBorrar(sTabla As String, sCondicion As String)
        Valor("create function no_borrar() returns trigger language plpgsql as $$ begin raise exception 'en uso'; end $$; " &
              "create trigger no_borrar before delete on " & sTabla & " for each row when (" & sCondicion & ") execute function no_borrar()")
    End Sub

    ''' <summary>Adds a user with every permission set to sPermiso, as formUsuarios stores them.</summary>
    Public Sub AltaUsuario(sApellido As String, sNombre As String, sLogin As String, sClave As String, sPermiso As String)
        Dim asPermisos As String = "permisoCFG, permisoUsuarios, permisoEquipos, permisoTouchs, permisoLeer, permisoBorrar, permisoFechaHora, permisoReset, permisoInhabilitar, permisoHabilitar, permisoNumerar, permisoFichadas, permisoSerenos, permisoRecorridos, permisoRondas, permisoProcesar"
        Valor("insert into usuarios (apellido, nombre, login, clave, " & asPermisos & ") values ('" & sApellido & "', '" & sNombre & "', '" & sLogin & "', '" & sClave & "'" & String.Concat(Enumerable.Repeat(", '" & sPermiso & "'", 16)) & ")")
    End Sub

    ''' <summary>Opens the main window as the program does, through My.Forms.</summary>
    Public Function Principal() As FormPrincipal
        Dim f As FormPrincipal = Rugby.My.MyProject.Forms.FormPrincipal
        f.Show()
        Esperar(100)
        Return f
    End Function

    ''' <summary>Types a login and password in the main window and presses Aceptar.</summary>
    Public Sub Ingresar(f As FormPrincipal, sLogin As String, sClave As String)
        f.txtUsuario.Text = sLogin
        f.txtClave.Text = sClave
        f.btnLogin.PerformClick()
        Esperar(100)
    End Sub

    ''' <summary>Clicks an entry of the main window's menu.</summary>
    Public Sub Menu(f As FormPrincipal, oItem As DevComponents.DotNetBar.BaseItem)
        Dim oBoton As Button = f.ebMenu.Controls.OfType(Of Button)().First(Function(b) b.Tag Is oItem)
        oBoton.PerformClick()
        Esperar(200)
    End Sub

    ''' <summary>Closes every open window, so the next test starts the program anew.</summary>
    Public Sub Cerrar()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Esperar(100)
    End Sub
End Module

''' <summary>A Rugby device stand-in on the port named sPuerto in the program's folder, while it lives.</summary>
Public Class Equipo
    Implements IDisposable
    Private ReadOnly oProceso As Process
    Public ReadOnly Property Registros As String

    Public Sub New(sPuerto As String, iNumero As Integer, sModelo As String, ParamArray asRegistros As String())
        Registros = IO.Path.Combine(Carpeta, sPuerto & ".txt")
        IO.File.WriteAllLines(Registros, asRegistros)
        Dim sScript As String = IO.Path.Combine(Carpeta, "..", "..", "..", "..", "..", "stubs", "RugbyDevice", "dispositivo.sh")
        oProceso = Process.Start(New ProcessStartInfo("bash", String.Join(" ", {sScript, IO.Path.Combine(Carpeta, sPuerto), iNumero, sModelo, Registros})) With {.UseShellExecute = False})
        Dim fin As Date = Now.AddSeconds(20)
        While Not IO.File.Exists(IO.Path.Combine(Carpeta, sPuerto & ".equipo")) And Now < fin
            Threading.Thread.Sleep(100)
        End While
        Threading.Thread.Sleep(1500)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", "-TERM " & oProceso.Id).WaitForExit()
        oProceso.WaitForExit(5000)
    End Sub
End Class

Public Module Acciones
    ''' <summary>Chooses a row of a list as a click on it does.</summary>
    Public Sub Elegir(lv As ListView, i As Integer)
        lv.SelectedItems.Clear()
        lv.FocusedItem = lv.Items(i)
        lv.Items(i).Selected = True
        Esperar(100)
    End Sub

    ''' <summary>Clicks a control as the mouse does, for those that have no PerformClick.</summary>
    Public Sub Clic(oControl As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oControl, {EventArgs.Empty})
        Esperar(100)
    End Sub
End Module
