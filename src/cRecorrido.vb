''' <summary>
''' Holds a route's ID, description, time and ordered stations; Inicializar marks it unsaved with ID
''' -1 and starts an empty station list.
''' </summary>
Public Class cRecorrido
    Public ID As Long
    Public Descripcion As String
    Public Tiempo As Integer
    Public estaciones As List(Of cEstacionRecorrido)
    Public cambio As Boolean
    Public operacion As String 'A;M;B;N
    Public Sub Inicializar()
        ID = -1
        Descripcion = ""
        estaciones = New List(Of cEstacionRecorrido)
    End Sub
End Class
