Public Class cRonda
    Public idRonda As Long
    Public Descripcion As String
    Public idSereno As Long
    Public idRecorrido As Long
    Public Comienzo As Integer
    Public Frecuencia As Integer
    Public Veces As Integer
    Public Dias As String 'L M I J V S D
    Public operacion As Integer
    Public cambio As Boolean
    ''' <summary>
    ''' Resets to ID -1 with empty texts and no days; operacion is left unchanged.
    ''' </summary>
    Public Sub Inicializar()
        idRonda = -1
        Descripcion = ""
        idSereno = -1
        idRecorrido = -1
        Comienzo = 0
        Frecuencia = 0
        Veces = 0
        Dias = ""
        cambio = False
    End Sub
    ''' <summary>
    ''' Tells whether the day named ("Lunes" ... "Domingo") has its letter in Dias.
    ''' </summary>
    Public Function fDiaActivo(ByVal dia As String) As Boolean
        Dim sLetra As String = ""
        Select Case dia
            Case "Lunes" : sLetra = "L"
            Case "Martes" : sLetra = "M"
            Case "Miercoles" : sLetra = "I"
            Case "Jueves" : sLetra = "J"
            Case "Viernes" : sLetra = "V"
            Case "Sabado" : sLetra = "S"
            Case "Domingo" : sLetra = "D"
        End Select
        Return sLetra <> "" And InStr(Dias, sLetra) > 0
    End Function
End Class
