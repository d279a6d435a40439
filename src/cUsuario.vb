''' <summary>
''' Holds one user's identity, login credentials and a set of per-feature permission values as
''' public fields, and inicializar turns an instance into a blank record whose id is -1 and whose
''' listed permissions are 1.
''' </summary>
Public Class cUsuario
    Public id As Integer
    Public Apellido As String
    Public Nombre As String
    Public Login As String
    Public Clave As String
    Public PermisoCFG As String
    Public PermisoUsuarios As String
    Public PermisoEquipos As String
    Public PermisoTouchs As String
    Public PermisoLeer As String
    Public PermisoBorrar As String
    Public PermisoFechaHora As String
    Public PermisoReset As String
    Public PermisoInhabilitar As String
    Public permisoHabilitar As String
    Public permisoFichadas As String
    Public permisoNumerar As String
    Public permisoSereno As String
    Public permisoRecorridos As String
    Public permisoRondas As String
    Public permisoProcesar As String
    ''' <summary>
    ''' Since inicializar never resets operacion, cambioClave or cambio, a reused instance keeps
    ''' their earlier values, while a new one starts at 0 and False.
    ''' </summary>
    Public operacion As Integer
    Public cambioClave As Boolean
    Public cambio As Boolean

    Public Sub inicializar()
        ' After these five assignments none of the identity or credential fields is Nothing.
        id = -1
        Apellido = ""
        Nombre = ""
        Login = ""
        Clave = ""
        ' The permissions are strings, so 1 is stored as "1". permisoSereno, permisoRecorridos,
        ' permisoRondas and permisoProcesar are not set here, nor are operacion, cambioClave and
        ' cambio.
        PermisoBorrar = 1
        PermisoEquipos = 1
        PermisoFechaHora = 1
        permisoFichadas = 1
        PermisoInhabilitar = 1
        permisoHabilitar = 1
        PermisoLeer = 1
        PermisoCFG = 1
        PermisoReset = 1
        PermisoTouchs = 1
        PermisoUsuarios = 1
        permisoNumerar = 1
    End Sub
End Class
