''' <summary>
''' Holds system-wide settings: company and grouping labels, database location and server login,
''' maintenance flags, timeout and retries. inicializar resets the database fields, timeout and
''' retries to defaults, leaving Estacion and CUIT unchanged.
''' </summary>
Public Class sistemaCFG
    Public Empresa As String
    Public Agrupacion1 As String
    Public Agrupacion2 As String
    Public Agrupacion3 As String
    Public DirBaseDatos As String
    Public Estacion As String
    Public CUIT As String
    Public CambioCFG As Boolean
    Public CambioAgr As Boolean
    Public CompactarBase As Boolean
    Public WebCam As Boolean
    Public depurarLogs As Boolean
    Public depurarDias As Integer
    Public servidorBD As String
    Public nombreBD As String
    Public usuarioBD As String
    Public claveBD As String

    Public tipoBD As String

    Public TimeOut As Integer
    Public Reintentos As Integer

    Public Sub inicializar()

        Empresa = ""
        ' DirectoryPath has no trailing backslash, so the separator is added before the file name.
        DirBaseDatos = My.Application.Info.DirectoryPath + "\rugby.mdb"
        servidorBD = ""
        usuarioBD = ""
        nombreBD = ""
        claveBD = ""
        CompactarBase = False
        tipoBD = bdACC
        TimeOut = 1
        Reintentos = 1

    End Sub
End Class
