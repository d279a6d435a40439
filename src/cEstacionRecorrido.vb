''' <summary>
''' One checkpoint in a route's ordered list, with its time to the next one.
''' </summary>
Public Class cEstacionRecorrido
    Public idTouch As Long
    Public orden As Integer
    Public tiempo As Integer 'tiempo hasta llegar a la proximaEstacion
End Class
