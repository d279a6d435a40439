''' <summary>
''' Plain holder for communication settings: time window, run frequency, read-file name and format,
''' duplicate window, station, FTP connection and output format. It has no methods, so the code that
''' creates it sets every value.
''' </summary>
Public Class comunicacionCFG
    Public Inicio As String
    Public Fin As String
    Public FrecuenciaTipo As Integer '0 min; 1 hs; 2 dias 
    Public FrecuenciaCantidad As Integer
    Public Automatico As Boolean
    Public Borrar As Boolean
    Public ActualizarFechaHora As Boolean
    Public CerrarAutomatico As Boolean
    Public ArchivoLectura As String
    Public FormatoArchivoLectura As String
    Public MinutosDuplicado As Integer
    Public Estacion As Long
    Public HoraEjecucion As String
    Public ComunicacionEnEjecucion As Boolean
    Public Cambio As Boolean
    Public EnvioFTP As String 'VACIO; PARCIAL; TOTAL
    Public ServerFTP As String
    Public PuertoFTP As Integer
    Public UsuarioFTP As String
    Public ClaveFTP As String
    Public FormatoSalida As String 'TXT; MDB
    Public modoAgente As Boolean
End Class
