' Stand-in for the Rugby data collector, a hand-held device that is not rebuilt: it plays one
' collector on a serial line, answering the frames that FormPrincipal sends (btnLeer_Click,
' btnBorrar_Click, btnFechaHora_Click) for the model "Rugby USB" or "Rugby COM".
' Usage: mono RugbyDevice.exe LINEA NUMERO USB|COM REGISTROS
'   LINEA      the device side of the serial line (a pty of a socat pair, see dispositivo.sh)
'   NUMERO     the device number, as registered in Equipos
'   REGISTROS  a text file of records, one a line: touch (4 hex digits), dd/MM/yyyy, HH:mm, event
' It loads its records at start; an erase empties them and the file, and a date and time sets
' its clock. Frames are STX, text, ETX and the XOR of those bytes, as funciones.checksum computes.
Module Dispositivo
    Private Const STX As Byte = 2
    Private Const ETX As Byte = 3
    Private Const ACK As Byte = 6

    Private sNumero As String
    Private bUSB As Boolean
    Private sArchivo As String
    Private ReadOnly aRegistros As New List(Of String())
    Private tsDesfase As TimeSpan = TimeSpan.Zero
    Private dUltimoBorrado As Date = Now
    Private iProximo As Integer = -1
    Private oLinea As FileStream

    Sub Main(args As String())
        sNumero = CStr(CInt(args(1)))
        bUSB = args(2).ToUpper().EndsWith("USB")
        sArchivo = args(3)
        For Each sLinea As String In File.ReadAllLines(sArchivo)
            Dim aCampos As String() = sLinea.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If aCampos.Length = 4 Then aRegistros.Add(aCampos)
        Next
        Console.WriteLine("Equipo " & sNumero & (If(bUSB, " Rugby USB", " Rugby COM")) & ": " & aRegistros.Count & " registros")
        oLinea = New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)

        Dim aTrama As New List(Of Byte)
        Dim bEnTrama As Boolean = False
        Dim bFaltaChk As Boolean = False
        Dim aLeido(255) As Byte
        Do
            Dim n As Integer = oLinea.Read(aLeido, 0, aLeido.Length)
            If n <= 0 Then Exit Do
            For i As Integer = 0 To n - 1
                Dim b As Byte = aLeido(i)
                If bFaltaChk Then
                    bFaltaChk = False
                    If b = XorDe(aTrama) Then Atender(Encoding.ASCII.GetString(aTrama.ToArray(), 1, aTrama.Count - 2))
                ElseIf bEnTrama Then
                    aTrama.Add(b)
                    If b = ETX Then bEnTrama = False : bFaltaChk = True
                ElseIf b = STX Then
                    aTrama.Clear()
                    aTrama.Add(b)
                    bEnTrama = True
                ElseIf b = ACK Then
                    EnviarProximo()
                End If
            Next
        Loop
    End Sub

    Private Function XorDe(aBytes As IEnumerable(Of Byte)) As Byte
        Dim x As Byte = 0
        For Each b As Byte In aBytes
            x = x Xor b
        Next
        Return x
    End Function

    Private Function Reloj() As Date
        Return Now + tsDesfase
    End Function

    Private Sub Enviar(aBytes As List(Of Byte))
        oLinea.Write(aBytes.ToArray(), 0, aBytes.Count)
        oLinea.Flush()
    End Sub

    ''' <summary>Sends STX, the text, ETX and the checksum, after bPrevio bytes when given.</summary>
    Private Sub EnviarTrama(sTexto As String, ParamArray bPrevio As Byte())
        Dim aTrama As New List(Of Byte) From {STX}
        aTrama.AddRange(Encoding.ASCII.GetBytes(sTexto))
        aTrama.Add(ETX)
        aTrama.Add(XorDe(aTrama))
        aTrama.InsertRange(0, bPrevio)
        Console.WriteLine("> " & sTexto)
        Enviar(aTrama)
    End Sub

    Private Sub Atender(sTexto As String)
        Console.WriteLine("< " & sTexto)
        Dim sNN As String = Format(CInt(sNumero), "00")
        Dim sCmd As String, sDatos As String
        If bUSB Then
            If Left(sTexto, 2) <> sNN Then Exit Sub
            sCmd = Mid(sTexto, 3, 1)
            sDatos = Mid(sTexto, 4)
        Else
            If Mid(sTexto, 2, sNumero.Length) <> sNumero Then Exit Sub
            sCmd = Left(sTexto, 1) & Mid(sTexto, 2 + sNumero.Length, 1)
            sDatos = Mid(sTexto, 3 + sNumero.Length)
        End If
        Dim sCantidad As String = Format(aRegistros.Count, "00000")
        Select Case sCmd
            Case "A"
                EnviarTrama(sNN & "0" & Format(dUltimoBorrado, "ddMMHHmm") & Format(Reloj(), "ddMMHHmm") & sCantidad)
            Case "EA"
                EnviarTrama("A" & sNN & Format(Reloj(), "MMddHHmm") & CInt(Reloj().DayOfWeek))
            Case "EB"
                EnviarTrama("B" & sNN & Format(dUltimoBorrado, "MMddHHmm") & sCantidad)
            Case "0", "R0"
                iProximo = 0
                EnviarProximo(ACK)
            Case "1", "E2"
                aRegistros.Clear()
                File.WriteAllText(sArchivo, "")
                dUltimoBorrado = Reloj()
                Enviar(New List(Of Byte) From {ACK})
            Case "5"
                ' ddMMHHmm and the day of the week; the year stays the clock's.
                FijarReloj(Reloj().Year, Mid(sDatos, 3, 2), Mid(sDatos, 1, 2), Mid(sDatos, 5, 2), Mid(sDatos, 7, 2))
            Case "E1"
                ' yyMMdd, the day of the week, HHmm.
                FijarReloj(2000 + CInt(Mid(sDatos, 1, 2)), Mid(sDatos, 3, 2), Mid(sDatos, 5, 2), Mid(sDatos, 8, 2), Mid(sDatos, 10, 2))
        End Select
    End Sub

    Private Sub FijarReloj(iAno As Integer, sMes As String, sDia As String, sHora As String, sMinuto As String)
        tsDesfase = New Date(iAno, CInt(sMes), CInt(sDia), CInt(sHora), CInt(sMinuto), 0) - Now
        Console.WriteLine("= reloj " & Format(Reloj(), "dd/MM/yyyy HH:mm"))
        Enviar(New List(Of Byte) From {ACK})
    End Sub

    ''' <summary>Sends the next record of a download, one for each ACK.</summary>
    Private Sub EnviarProximo(ParamArray bPrevio As Byte())
        If iProximo < 0 OrElse iProximo >= aRegistros.Count Then
            iProximo = -1
            Exit Sub
        End If
        Dim r As String() = aRegistros(iProximo)
        iProximo += 1
        Dim sDia As String = Mid(r(1), 1, 2), sMes As String = Mid(r(1), 4, 2)
        Dim sHora As String = Mid(r(2), 1, 2) & Mid(r(2), 4, 2)
        If bUSB Then
            EnviarTrama(r(0) & sDia & sMes & sHora & r(3), bPrevio)
        Else
            EnviarTrama(Format(CInt(sNumero), "00") & sMes & sDia & sHora & Format(CInt("&H" & r(0)), "00000"), bPrevio)
        End If
    End Sub
End Module
