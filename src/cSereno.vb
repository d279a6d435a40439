''' <summary>
''' Holds one record of personal details plus an operacion code and Cambio flag; Inicializar blanks
''' the text fields, sets idSereno to -1 and clears Cambio.
''' </summary>
Public Class cSereno
    Public idSereno As Integer
    Public Apynom As String
    Public Documento As String
    Public telefono As String
    Public direccion As String
    Public observacion As String
    Public operacion As String 'A;M;B;N
    Public Cambio As Boolean
    Public Sub New()

    End Sub
    Public Sub Inicializar()
        idSereno = -1
        Apynom = ""
        Documento = ""
        telefono = ""
        direccion = ""
        observacion = ""
        Cambio = False
    End Sub
End Class
