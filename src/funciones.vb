' Shared helpers that convert times held as minutes since midnight to "hh:mm" text and back, shift
' and name dates held as yyyyMMdd text, and pair many code-to-label lookups with their reverse
' lookups. fFormatearFichadaSalida turns one punch record into an export line, using fHoraIntStr
' for times and fBuscarDescripcion with oCnx for extra fields; EnviarArchivoFTP and
' escribirArchivo send such text to a server or a log file. A group of byte helpers (AscExt,
' ChrExt, StrToHex, CalcularXOR, checksum) work on code page 850 bytes and hex text. Most routines
' report errors in a message box and then return a default value instead of raising. Several
' depend on the current regional format, because they build dates as "dd/MM/yyyy" text and read
' fixed character positions back out of converted dates.
Option Explicit On
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Module Funciones
    ''' <summary>
    ''' Encodes the text as UTF-16 little-endian bytes (UnicodeEncoding.Unicode) before hashing. The
    ''' Base64 result, always 24 characters for the 16-byte MD5 digest, only matches hashes computed
    ''' over that same encoding; the same text hashed as UTF-8 or ANSI gives a different string.
    ''' </summary>
    Public Function GenerarHashMD5(ByVal SourceText As String) As String
        ' Crear un buffer temporal
        Dim ByteSourceText As Byte() = _
            System.Text.UnicodeEncoding.Unicode.GetBytes(SourceText)
        ' Crear una instancia para el algoritmo MD5
        Dim Md5 As System.Security. _
            Cryptography.MD5CryptoServiceProvider = _
            New System.Security.Cryptography.MD5CryptoServiceProvider()
        ' Generar el hash
        Dim ByteHash As Byte() = Md5.ComputeHash(ByteSourceText)
        ' Devolver la cadena Base64
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' Turns a count of minutes into "hh:mm" text whose middle character carries the day offset:
    ''' ":" for the same day, "+" for the next day and "-" for the previous day, the form
    ''' fHoraStrInt reads back. Example: 1500 is at least 1440, so 1440 is removed and the result is
    ''' "01+00"; -60 becomes 1380 and gives "23-00"; 510 gives "08:30". Only one day is added or
    ''' removed, so 3000 gives "26+00".
    ''' </summary>
    Public Function fHoraIntStr(ByVal iMinutos As Integer) As String
        Dim sHora As String = ""
        Dim dia As String
        Try
            ' -9999 is the blank-time marker; fHoraStrInt maps the "__:__" mask back to the same
            ' value, so the pair round-trips empty times.
            If iMinutos = -9999 Then
                sHora = "__:__"
                Return sHora
            End If
            If iMinutos < 0 Then
                iMinutos = iMinutos + 1440
                dia = "-"
            ElseIf iMinutos >= 1440 Then
                dia = "+"
                iMinutos = iMinutos - 1440
            Else
                dia = ":"
            End If
            ' "\" is integer division and Mod keeps the remainder; Format pads each part to two
            ' digits.
            sHora = Format(iMinutos \ 60, "00") & dia & Format(iMinutos Mod 60, "00")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Rutina fHoraIntStr", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return sHora
    End Function
    ''' <summary>
    ''' Builds either decimal hours or a long "hhh:mm" text. When both flags are true the second
    ''' block overwrites the decimal result, and when both are false the result is "". The decimal
    ''' form truncates rather than rounds: 90 gives 1.5, which is split at the separator into "1"
    ''' and ".5" and padded to "1.50"; 100 gives 1.666..., which is cut to "1.66".
    ''' </summary>
    Public Function fHoraIntStrAvz(ByVal iMinutos As Integer, ByVal fDecimal As Boolean, ByVal fHoraMinuto As Boolean) As String
        Dim sHora As String = ""
        Dim sHora1 As String
        Dim sHora2 As String
        If fDecimal Then
            If iMinutos = 0 Then
                sHora = "0.00"
            Else
                Dim iMinutosRedondeados As Double = iMinutos / 60
                ' InStr converts the Double to text with the current culture, so the decimal
                ' separator may be "." or ","; both are tried, and the separator found is kept in
                ' the output.
                Dim iPos As Integer = InStr(iMinutosRedondeados, ".")
                If iPos > 0 Then
                    sHora1 = Mid(iMinutosRedondeados, 1, iPos - 1)
                    sHora2 = Mid(iMinutosRedondeados, iPos, CStr(iMinutosRedondeados).Length)
                    ' sHora2 includes the separator, so three characters mean two decimals; a
                    ' single decimal digit gets one zero appended.
                    If sHora2.Length > 3 Then sHora2 = Mid(sHora2, 1, 3)
                    If sHora2.Length < 3 Then sHora2 = sHora2 & "0"
                    sHora = sHora1 & sHora2
                Else
                    iPos = InStr(iMinutosRedondeados, ",")
                    If iPos > 0 Then
                        sHora1 = Mid(iMinutosRedondeados, 1, iPos - 1)
                        sHora2 = Mid(iMinutosRedondeados, iPos, CStr(iMinutosRedondeados).Length)
                        If sHora2.Length > 3 Then sHora2 = Mid(sHora2, 1, 3)
                        If sHora2.Length < 3 Then sHora2 = sHora2 & "0"
                        sHora = sHora1 & sHora2
                    End If
                End If
                ' A whole number of hours has no separator in its text, so neither branch sets
                ' sHora; 120 minutes therefore ends as "2.00" here.
                If sHora.Length <= 0 Then sHora = iMinutosRedondeados & ".00"
            End If
        End If
        If fHoraMinuto Then
            Try
                ' The sign is dropped and hours are padded to three digits, so -135 gives "002:15"
                ' and 6000 gives "100:00"; no day-offset separator is used in this form.
                If iMinutos < 0 Then iMinutos = iMinutos * (-1)
                sHora = Format(iMinutos \ 60, "000") & ":" & Format(iMinutos Mod 60, "00")
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, "Rutina fHoraIntStrAvz", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        Return sHora
    End Function
    ''' <summary>
    ''' Inverse of fHoraIntStr: reads hours from characters 1-2, minutes from 4-5 and the day marker
    ''' from 3. Example: "01+00" gives 60 plus 1440 = 1500, and "23-00" gives 1380 minus 1440 = -60.
    ''' The blank masks listed below return -9999. If the digits cannot be converted, a message box
    ''' names the bad text and 0 is returned, since iMinutos is still unassigned when CDbl fails.
    ''' </summary>
    Public Function fHoraStrInt(ByVal sHora As String) As Integer
        Dim iMinutos As Integer

        Try
            If sHora = "__:__" Or sHora = "" Or sHora = "  :  " Or sHora = "  :" Then
                iMinutos = -9999
                Return iMinutos
            End If
            ' CDbl parses the two-character pieces; the Double sum is then narrowed into the
            ' Integer result.
            iMinutos = CDbl(Mid(sHora, 1, 2)) * 60 + CDbl(Mid(sHora, 4, 2))
            If Mid(sHora, 3, 1) = "+" Then iMinutos = iMinutos + 1440
            If Mid(sHora, 3, 1) = "-" Then iMinutos = iMinutos - 1440
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Dato incorrecto = " & sHora, "Error de conversion de hora de formato texto a minutos.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iMinutos
    End Function
    ''' <summary>
    ''' Maps the numeric schedule type to its short label. The Integer argument is compared against
    ''' string case values by implicit conversion, so 2 matches "2". fMsgTipoHorario reverses this,
    ''' and any code outside 1-6 comes back from there as 7.
    ''' </summary>
    Public Function fTipoMsgHorario(ByVal tipo As Integer) As String
        Dim sDescripcion As String = ""
        Select Case tipo
            Case "2"
                sDescripcion = "F.Corrido"
            Case "1"
                sDescripcion = "F.Partido"
            Case "3"
                sDescripcion = "F.Flexible"
            Case "5"
                sDescripcion = "R.Corrido"
            Case "4"
                sDescripcion = "R.Partido"
            Case "6"
                sDescripcion = "R.Flexible"
            Case Else
                sDescripcion = "Sin horario"
        End Select
        Return sDescripcion
    End Function
    ''' <summary>
    ''' Every branch of the Select assigns, so the initial value is always replaced, and unknown
    ''' codes give "Desconocido". These labels differ from fTextoEstado's ("Por Acceso" here), and
    ''' fCodigoEstado only recognises fTextoEstado's labels.
    ''' </summary>
    Public Function fMsgEstado(ByVal sEstado As String) As String
        Dim sDescripcion As String = "Habilitado"
        Select Case sEstado
            Case "H"
                sDescripcion = "Habiltado"
            Case "I"
                sDescripcion = "Inhabilitado"
            Case "A"
                sDescripcion = "Por Acceso"
            Case Else
                sDescripcion = "Desconocido"
        End Select
        Return sDescripcion
    End Function
    ''' <summary>
    ''' Only "P" and "T" have labels; anything else, including lowercase letters, returns "".
    ''' </summary>
    Public Function fTipoMsgCalculo(ByVal sTipo As String) As String
        Dim msg As String = ""
        If sTipo = "P" Then
            msg = "Parcial"
        ElseIf sTipo = "T" Then
            msg = "Total"
        End If
        Return msg
    End Function
    ''' <summary>
    ''' Reads a seven-character mask, Monday first, in which "1" marks a selected day, and lists the
    ''' abbreviations separated by commas; the length check decides whether a comma is needed.
    ''' Example: "1010001" gives "L,Mi,D". Characters other than "1", and positions past the end of
    ''' a short string (where Mid returns ""), count as not selected.
    ''' </summary>
    Public Function fMsgDias(ByVal sDato As String) As String
        Dim sLetrasDias As String = ""
        If Mid(sDato, 1, 1) = "1" Then sLetrasDias = sLetrasDias & "L"
        If Mid(sDato, 2, 1) = "1" And Len(sLetrasDias) > 0 Then
            sLetrasDias = sLetrasDias & ",Ma"
        ElseIf Mid(sDato, 2, 1) = "1" Then
            sLetrasDias = sLetrasDias & "Ma"
        End If
        If Mid(sDato, 3, 1) = "1" And Len(sLetrasDias) > 0 Then
            sLetrasDias = sLetrasDias & ",Mi"
        ElseIf Mid(sDato, 3, 1) = "1" Then
            sLetrasDias = sLetrasDias & "Mi"
        End If
        If Mid(sDato, 4, 1) = "1" And Len(sLetrasDias) > 0 Then
            sLetrasDias = sLetrasDias & ",J"
        ElseIf Mid(sDato, 4, 1) = "1" Then
            sLetrasDias = sLetrasDias & "J"
        End If
        If Mid(sDato, 5, 1) = "1" And Len(sLetrasDias) > 0 Then
            sLetrasDias = sLetrasDias & ",V"
        ElseIf Mid(sDato, 5, 1) = "1" Then
            sLetrasDias = sLetrasDias & "V"
        End If
        If Mid(sDato, 6, 1) = "1" And Len(sLetrasDias) > 0 Then
            sLetrasDias = sLetrasDias & ",S"
        ElseIf Mid(sDato, 6, 1) = "1" Then
            sLetrasDias = sLetrasDias & "S"
        End If
        If Mid(sDato, 7, 1) = "1" And Len(sLetrasDias) > 0 Then
            sLetrasDias = sLetrasDias & ",D"
        ElseIf Mid(sDato, 7, 1) = "1" Then
            sLetrasDias = sLetrasDias & "D"
        End If
        Return sLetrasDias
    End Function
    ''' <summary>
    ''' Reverse of fMsgDias: scans the text for the day letters in any order and rebuilds the
    ''' seven-character Monday-first mask, so "L,Mi,D" gives "1010001". Matching is case-sensitive
    ''' and repeats are harmless. "M" alone sets nothing, because Tuesday and Wednesday are
    ''' recognised only as "Ma" and "Mi".
    ''' </summary>
    Public Function fStrDias(ByVal msg As String) As String
        Dim i As Integer
        Dim sRet As String = ""
        Dim bLunes As Boolean = False
        Dim bMartes As Boolean = False
        Dim bMiercoles As Boolean = False
        Dim bJueves As Boolean = False
        Dim bViernes As Boolean = False
        Dim bSabado As Boolean = False
        Dim bDomingo As Boolean = False
        For i = 1 To msg.Length
            If Mid(msg, i, 1) = "L" Then bLunes = True
            ' The two-character tests run only when a next character exists, so a trailing "M" is
            ' ignored.
            If i < msg.Length Then
                If Mid(msg, i, 2) = "Ma" Then bMartes = True
                If Mid(msg, i, 2) = "Mi" Then bMiercoles = True
            End If
            If Mid(msg, i, 1) = "J" Then bJueves = True
            If Mid(msg, i, 1) = "V" Then bViernes = True
            If Mid(msg, i, 1) = "S" Then bSabado = True
            If Mid(msg, i, 1) = "D" Then bDomingo = True
        Next
        If bLunes Then
            sRet = "1"
        Else
            sRet = "0"
        End If
        If bMartes Then
            sRet = sRet & "1"
        Else
            sRet = sRet & "0"
        End If
        If bMiercoles Then
            sRet = sRet & "1"
        Else
            sRet = sRet & "0"
        End If
        If bJueves Then
            sRet = sRet & "1"
        Else
            sRet = sRet & "0"
        End If
        If bViernes Then
            sRet = sRet & "1"
        Else
            sRet = sRet & "0"
        End If
        If bSabado Then
            sRet = sRet & "1"
        Else
            sRet = sRet & "0"
        End If
        If bDomingo Then
            sRet = sRet & "1"
        Else
            sRet = sRet & "0"
        End If
        Return sRet
    End Function
    ''' <summary>
    ''' Takes a yyyyMMdd string, rearranges it to "dd/MM/yyyy" text and lets the implicit conversion
    ''' to Date parse it with the current culture. It then adds one day and converts back by reading
    ''' fixed positions from the Date's default text, which assumes that text starts "dd/MM/yyyy".
    ''' AddDays handles month and year rollover, so the last day of a month yields the first of the
    ''' next. There is no error handling here, unlike fDescontarDia.
    ''' </summary>
    Public Function fSumarDia(ByVal sFecha) As String
        Dim dFecha As Date = Mid(sFecha, 7, 2) & "/" & Mid(sFecha, 5, 2) & "/" & Mid(sFecha, 1, 4)
        dFecha = dFecha.AddDays(1)
        Dim sRes As String = Mid(dFecha, 7, 4) & Mid(dFecha, 4, 2) & Mid(dFecha, 1, 2)
        Return sRes
    End Function
    ''' <summary>
    ''' Same round trip as fSumarDia, but one day back. If the culture cannot parse the built text,
    ''' a message box asks to check regional settings and "" is returned.
    ''' </summary>
    Public Function fDescontarDia(ByVal sFecha As String) As String
        Dim dia As Date
        Dim fecha As String = ""
        Try
            dia = CDate(Mid(sFecha, 7, 2) & "/" & Mid(sFecha, 5, 2) & "/" & Mid(sFecha, 1, 4))
            dia = dia.AddDays(-1)
            fecha = Mid(dia, 7, 4) & Mid(dia, 4, 2) & Mid(dia, 1, 2)
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error de conversion de fecha y hora. Verifique su configuracion regional.", "Funcion descontar dias.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return fecha
    End Function
    ''' <summary>
    ''' Reverse of fTipoMsgHorario; "Sin horario" and any unrecognised label both give 7.
    ''' </summary>
    Public Function fMsgTipoHorario(ByVal msg As String) As Integer
        Dim sTipo As String
        Select Case msg
            Case "F.Partido"
                sTipo = "1"
            Case "F.Corrido"
                sTipo = "2"
            Case "R.Partido"
                sTipo = "4"
            Case "R.Corrido"
                sTipo = "5"
            Case "F.Flexible"
                sTipo = "3"
            Case "R.Flexible"
                sTipo = "6"
            Case "Sin horario"
                sTipo = "7"
            Case Else
                sTipo = "7"
        End Select
        Return CInt(sTipo)
    End Function
    ''' <summary>
    ''' Returns the Spanish weekday name for a yyyyMMdd string, which is parsed via "dd/MM/yyyy"
    ''' text in the current culture. When the conversion fails, On Error jumps to the label placed
    ''' after the Return, so the function ends with its implicit return value, Nothing, rather than
    ''' "".
    ''' </summary>
    Public Function fDiaSemana(ByVal sFecha) As String
        Dim dia As DayOfWeek
        Dim datedia As Date
        Dim sDiasem As String = ""
        On Error GoTo sin_error
        datedia = CDate(Mid(sFecha, 7, 2) & "/" & Mid(sFecha, 5, 2) & "/" & Mid(sFecha, 1, 4))
        dia = datedia.DayOfWeek
        sDiasem = ""
        If dia = DayOfWeek.Monday Then
            sDiasem = "Lunes"
        End If
        If dia = DayOfWeek.Tuesday Then
            sDiasem = "Martes"
        End If
        If dia = DayOfWeek.Wednesday Then
            sDiasem = "Miercoles"
        End If
        If dia = DayOfWeek.Thursday Then
            sDiasem = "Jueves"
        End If
        If dia = DayOfWeek.Friday Then
            sDiasem = "Viernes"
        End If
        If dia = DayOfWeek.Saturday Then
            sDiasem = "Sabado"
        End If
        If dia = DayOfWeek.Sunday Then
            sDiasem = "Domingo"
        End If
        Return sDiasem
sin_error:
    End Function
    ''' <summary>
    ''' VB Mod keeps the sign of the dividend, so -3 Mod 2 is -1 and negative odd numbers return
    ''' False. For the non-negative row indexes used by fInterlinearLista it is a plain odd test.
    ''' </summary>
    Public Function fEsImpar(ByVal fCantidad As Integer) As Boolean
        If fCantidad Mod 2 > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Normalises typed time text into the "hh:mm" shape fHoraStrInt expects. Examples: "8" gives
    ''' "08:00", "12" gives "12:00", "123" gives "12:30" (the third digit is the tens of minutes),
    ''' and "1230" gives "12:30". A five-character value with ":", "+" or "-" in position 3 is kept
    ''' as it is. Anything else, such as "12:" or six characters, becomes the blank mask "__:__",
    ''' which fHoraStrInt reads as -9999.
    ''' </summary>
    Public Function fMascaraHora(ByVal sHora As String) As String
        Dim sRet As String = "__:__"
        If sHora.Length = 3 And Not (Mid(sHora, 3, 1) = ":" Or Mid(sHora, 3, 1) = "+" Or Mid(sHora, 3, 1) = "-") Then
            sRet = Mid(sHora, 1, 2) & ":" & Mid(sHora, 3, 1) & "0"
        ElseIf sHora.Length = 2 Then
            sRet = Mid(sHora, 1, 2) & ":00"
        ElseIf sHora.Length = 1 Then
            sRet = "0" & Mid(sHora, 1, 1) & ":00"
        ElseIf sHora.Length = 4 And Not (Mid(sHora, 3, 1) = ":" Or Mid(sHora, 3, 1) = "+" Or Mid(sHora, 3, 1) = "-") Then
            sRet = Mid(sHora, 1, 2) & ":" & Mid(sHora, 3, 2)
        ElseIf sHora.Length = 5 And (Mid(sHora, 3, 1) = ":" Or Mid(sHora, 3, 1) = "+" Or Mid(sHora, 3, 1) = "-") Then
            sRet = sHora
        End If
        Return sRet
    End Function
    ''' <summary>
    ''' Maps one-letter anomaly codes to labels. fCodigoAnormalidad is the exact reverse, and both
    ''' return "" for unknown input, so a blank code and a blank label correspond.
    ''' </summary>
    Public Function fMsgAnormalidad(ByVal sCodigo As String) As String
        Dim msg As String
        Select Case sCodigo
            Case "A"
                msg = "Ausente"
            Case "S"
                msg = "Salida anticipada"
            Case "T"
                msg = "Llegada tarde"
            Case "I"
                msg = "Fichadas impar"
            Case "H"
                msg = "Pausa fuera de horario"
            Case "E"
                msg = "Exceso de pausa"
            Case "P"
                msg = "Presente sin permiso"
            Case "R"
                msg = "Falta registracion"
            Case Else
                msg = ""
        End Select
        Return msg
    End Function
    Public Function fCodigoAnormalidad(ByVal sMSG As String) As String
        Dim msg As String
        Select Case sMSG
            Case "Ausente"
                msg = "A"
            Case "Salida anticipada"
                msg = "S"
            Case "Llegada tarde"
                msg = "T"
            Case "Fichadas impar"
                msg = "I"
            Case "Pausa fuera de horario"
                msg = "H"
            Case "Exceso de pausa"
                msg = "E"
            Case "Presente sin permiso"
                msg = "P"
            Case "Falta registracion"
                msg = "R"
            Case Else
                msg = ""
        End Select
        Return msg
    End Function
    ''' <summary>
    ''' Reads a fixed-layout "dd.MM.yyyy hh:mm:ss" string by position (any single-character
    ''' separators work) and subtracts iDup minutes with manual borrowing. Example: day 01, month 03
    ''' of a year divisible by 4, 00:10:00, iDup 15. Minutes become -5, then 55 with hour -1, then
    ''' 23 with day 0; month 3 selects 29 and the month becomes 2, giving "29.02.yyyy 23:55:00".
    ''' Only one hour is borrowed, which covers an iDup up to 60 plus the current minute.
    ''' </summary>
    Public Function fCalcularFechaHoraDesdeStr(ByVal sFecha As String, ByVal iDup As Integer) As String
        Dim sRet As String
        Dim seg As Integer = Val(Mid(sFecha, 18, 2))
        Dim min As Integer = Val(Mid(sFecha, 15, 2))
        Dim hor As Integer = Val(Mid(sFecha, 12, 2))
        Dim dia As Integer = Val(Mid(sFecha, 1, 2))
        Dim mes As Integer = Val(Mid(sFecha, 4, 2))
        Dim ano As Integer = Val(Mid(sFecha, 7, 4))

        min = min - iDup
        If min < 0 Then
            min = 60 + min
            hor = hor - 1
            If hor < 0 Then
                hor = 24 + hor
                dia = dia - 1
                If dia = 0 Then
                    ' The case list is keyed by the current month but gives the length of the
                    ' previous one: month 1 gives 31 for December, month 3 gives February's
                    ' length, and month 5 gives 30 for April.
                    Select Case mes
                        Case 1, 2, 4, 6, 8, 9, 11
                            dia = 31
                        Case 5, 7, 10, 12
                            dia = 30
                        Case 3
                            ' Leap years are decided only by divisibility by 4.
                            If ano Mod 4 = 0 Then
                                dia = 29
                            Else
                                dia = 28
                            End If
                    End Select
                    mes = mes - 1
                    If mes = 0 Then
                        mes = 12
                        ano = ano - 1
                    End If
                End If
            End If
        End If
        sRet = Format(dia, "00") & "." & Format(mes, "00") & "." & Format(ano, "0000") & " " & Format(hor, "00") & ":" & Format(min, "00") & ":" & Format(seg, "00")
        Return sRet
    End Function
    ''' <summary>
    ''' Exchange sort in ascending Fecha order, then by Hora within the same Fecha, using the
    ''' comparisons of those properties' types. The assignment copies only the reference, so the
    ''' list passed in is reordered in place and the same instance is returned. Each outer pass
    ''' compares position i with every later element and swaps whenever the later one sorts first,
    ''' leaving the smallest remaining item at i. The cost grows with the square of the count.
    ''' </summary>
    Public Function fOrdenarFichadas(ByVal fLista As List(Of cFichada)) As List(Of cFichada)
        Dim i, j As Integer
        Dim Temp As cFichada
        Dim oListaOrdenada As List(Of cFichada)

        oListaOrdenada = fLista
        For i = 0 To oListaOrdenada.Count - 2
            For j = i + 1 To oListaOrdenada.Count - 1
                If oListaOrdenada(i).Fecha = oListaOrdenada(j).Fecha And oListaOrdenada(i).Hora > oListaOrdenada(j).Hora Then
                    Temp = oListaOrdenada(j)
                    oListaOrdenada(j) = oListaOrdenada(i)
                    oListaOrdenada(i) = Temp
                Else
                    If oListaOrdenada(i).Fecha > oListaOrdenada(j).Fecha Then
                        Temp = oListaOrdenada(j)
                        oListaOrdenada(j) = oListaOrdenada(i)
                        oListaOrdenada(i) = Temp
                    End If
                End If
            Next
        Next
        Return oListaOrdenada
    End Function
    ''' <summary>
    ''' Frequency type codes 0-3 map to Horas, Minutos, Segundos and Dias, and other codes return
    ''' "". fTipoFrecuenciaTipo sends unknown text to 1 (Minutos).
    ''' </summary>
    Public Function fMsgFrecuenciaTipo(ByVal iTipo As Integer) As String
        Dim sMsg As String = ""
        Select Case iTipo
            Case 0
                sMsg = "Horas"
            Case 1
                sMsg = "Minutos"
            Case 2
                sMsg = "Segundos"
            Case 3
                sMsg = "Dias"
        End Select
        Return sMsg
    End Function
    Public Function fTipoFrecuenciaTipo(ByVal sTipo As String) As Integer
        Dim iRet As Integer = 1
        Select Case sTipo
            Case "Horas"
                iRet = 0
            Case "Minutos"
                iRet = 1
            Case "Segundos"
                iRet = 2
            Case "Dias"
                iRet = 3
        End Select
        Return iRet
    End Function
    ''' <summary>
    ''' Returns the next run time as "HH:mm:ss" text. For tipo "A" the offset comes from the
    ''' attendance settings and is added with AddMinutes. Otherwise it comes from the communication
    ''' settings in seconds: type 0 is hours, 1 is minutes, 2 is seconds, and other types add
    ''' nothing. Characters 12-19 of the "dd/MM/yyyy HH:mm:ss" text are the time. The result is then
    ''' kept inside the Inicio-Fin window of ocomunicacioncfg, which must be set in both branches.
    ''' Example: type 1, quantity 15, now 10:00:00 gives "10:15:00"; with Fin "10:10:00" it returns
    ''' Inicio.
    ''' </summary>
    Public Function fCalcularProximaEjecucion(ByVal oasistenciacfg As cAsistenciaCFG, ByVal ocomunicacioncfg As comunicacionCFG, ByVal tipo As String) As String
        Dim sRet As String
        Dim iSegundos As Integer
        If tipo = "A" Then
            If oasistenciacfg.ProcesoAutomaticoFrecuenciaTipo = 0 Then
                iSegundos = 60 * oasistenciacfg.ProcesoAutomaticoFrecuenciaCantidad
            Else
                iSegundos = oasistenciacfg.ProcesoAutomaticoFrecuenciaCantidad
            End If
            sRet = Mid(Format(Now.AddMinutes(iSegundos), "dd/MM/yyyy HH:mm:ss"), 12, 8)
        Else
            If ocomunicacioncfg.FrecuenciaTipo = 0 Then iSegundos = 3600 * ocomunicacioncfg.FrecuenciaCantidad
            If ocomunicacioncfg.FrecuenciaTipo = 1 Then iSegundos = 60 * ocomunicacioncfg.FrecuenciaCantidad
            If ocomunicacioncfg.FrecuenciaTipo = 2 Then iSegundos = ocomunicacioncfg.FrecuenciaCantidad
            sRet = Mid(Format(Now.AddSeconds(iSegundos), "dd/MM/yyyy HH:mm:ss"), 12, 8)
        End If
        ' These are string comparisons; with fixed-width, zero-padded "HH:mm:ss" text on both
        ' sides they follow clock order. A time after Fin also goes to Inicio, which moves the
        ' next run to the start of the window.
        If sRet < ocomunicacioncfg.Inicio Then sRet = ocomunicacioncfg.Inicio
        If sRet > ocomunicacioncfg.Fin Then sRet = ocomunicacioncfg.Inicio
        Return sRet
    End Function
    ''' <summary>
    ''' Returns the directory part of a backslash path, with a trailing backslash, by collecting
    ''' segments up to the first one that contains a dot. Example: "C:\dir\file.txt" gives
    ''' "C:\dir\". A folder name with a dot stops the scan early. A path with no dotted segment runs
    ''' past the end of the array and throws IndexOutOfRangeException.
    ''' </summary>
    Public Function fRuta(ByVal sFile As String) As String
        Dim sRet As String = ""
        Dim iPos As Integer = 0
        If sFile.Length <= 0 Then Return ""
        Dim sArchivo As String() = Split(sFile, "\")
        Dim bfin As Boolean = False
        While Not bfin
            If InStr(sArchivo(iPos), ".") > 0 Then
                bfin = True
            Else
                sRet = sRet & sArchivo(iPos) & "\"
                iPos = iPos + 1
            End If
        End While
        Return sRet
    End Function
    Public Function EnviarArchivoFTP(ByVal OrigenArchivo As String, ByVal cfgComunicacion As comunicacionCFG) As String
        Dim ftprqst As Net.FtpWebRequest
        Dim msg As String = ""
        Dim i As Integer
        Dim iInicio As Integer = 0
        For i = 1 To OrigenArchivo.Length
            If Mid(OrigenArchivo, i, 1) = "\" Then iInicio = i
        Next
        Dim sArchivo As String = ""
        If iInicio > 0 Then sArchivo = Mid(OrigenArchivo, iInicio + 1, OrigenArchivo.Length - iInicio)
        Dim DestinoArchivo As String = "ftp://" & cfgComunicacion.ServerFTP & ":" & cfgComunicacion.PuertoFTP & "/" & sArchivo
        ftprqst = CType(Net.WebRequest.Create(DestinoArchivo), Net.FtpWebRequest)
        ftprqst.Proxy = Nothing
        ftprqst.Credentials = New System.Net.NetworkCredential(cfgComunicacion.UsuarioFTP, cfgComunicacion.ClaveFTP)
        ftprqst.Method = Net.WebRequestMethods.Ftp.UploadFile
        Try
            Dim fbytes() As Byte = System.IO.File.ReadAllBytes(OrigenArchivo)
            Dim fstrem As System.IO.Stream = ftprqst.GetRequestStream
            fstrem.Write(fbytes, 0, fbytes.Length)
            fstrem.Close()
            fstrem.Dispose()
            msg = "OK"
        Catch ex As Exception
            msg = " " & ex.Message
        End Try
        Return msg
    End Function
    ''' <summary>
    ''' Builds one export line for a punch record in the layout named by sFormato, using the codes
    ''' listed by fTipoMsgFormato. Codes without their own branch ("P", "8", "A", "X", "Z" and
    ''' unknown codes) use the same layout as "C". Event 0-3 sets a level "20"-"23", other events
    ''' keep "20", and several branches replace it. Example for "C": Numero "42", Hora 510,
    ''' Registrador 3, Evento 1 gives "00042 dd/MM/yyyy 08:30 03 21".
    ''' </summary>
    Public Function fFormatearFichadaSalida(ByVal oFichada As cFichada, ByVal sFormato As String) As String
        Dim sRet As String
        Dim tarprov As String = "00000000"
        Dim sneg As String = "0000"
        Dim snivel As String
        Dim tempo As String
        snivel = "20"
        Select Case oFichada.Evento
            Case 0
                snivel = "20"
            Case 1
                snivel = "21"
            Case 2
                snivel = "22"
            Case 3
                snivel = "23"
            Case Else
        End Select
        sRet = ""
        ' tempo rearranges the yyyyMMdd Fecha into "dd/MM/yyyy" for the space-separated layouts.
        tempo = Mid(oFichada.Fecha, 7, 2) & "/" & Mid(oFichada.Fecha, 5, 2) & "/" & Mid(oFichada.Fecha, 1, 4)
        If sFormato = "S" Then
            'Fichada para SAP
            If snivel = "20" Then snivel = "10"
            ' Runs after the 20-to-10 remap, so only an original 21 becomes 20 here; in the other
            ' order an event 1 would end as 10.
            If snivel = "21" Then snivel = "20"
            ' Characters 1-2 and 4-5 of fHoraIntStr give hhmm without the separator, so a next-day
            ' or previous-day marker is not carried, and seconds are fixed at "00". The "000    "
            ' format pads the registrador to three digits followed by four literal spaces.
            sRet = Format(CInt(oFichada.Numero), "00000000") & Format(CInt(oFichada.Numero), "00000000") & oFichada.Fecha & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & "00" & oFichada.Fecha & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & "00" & "P" & snivel & " " & Format(CInt(oFichada.Registrador), "000    ")
        ElseIf sFormato = "C" Then
            sRet = Format(CInt(oFichada.Numero), "00000") & " " & tempo & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00") & " " & snivel
        ElseIf sFormato = "1" Then
            sRet = Format(CInt(oFichada.Numero), "0000000000") & " " & tempo & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00000") & " " & snivel
        ElseIf sFormato = "T" Then
            ' For this layout event 0 becomes "1", event 1 becomes "0", and every other event
            ' becomes "9".
            If oFichada.Evento = 0 Then
                snivel = "1"
            ElseIf oFichada.Evento = 1 Then
                snivel = "0"
            Else
                snivel = "9"
            End If
            sRet = snivel & ";" & Format(CInt(oFichada.Numero), "00000") & ";" & """" & oFichada.Fecha & """" & ";" & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2)
        ElseIf sFormato = "2" Then
            ' Only events 0 and 1 get the P-prefixed codes; events 2 and 3 keep "22" or "23", so
            ' that field is one character shorter for them.
            If snivel = "20" Then snivel = "P10"
            If snivel = "21" Then snivel = "P20"
            ' Looks up the person's legajo and the device description through fBuscarDescripcion
            ' on oCnx, with the person number forced numeric by CLng(Val()). An empty answer falls
            ' back to the zero defaults below.
            tarprov = fBuscarDescripcion("select per_legajo as descripcion from personas where per_numero = " & CLng(Val(oFichada.Numero)), oCnx)
            sneg = fBuscarDescripcion("select rel_descripcion  as descripcion from registradores where idreloj = " & oFichada.idReloj, oCnx)
            If tarprov = "" Then tarprov = "00000000"
            If sneg = "" Then sneg = "0000"
            sRet = snivel & sneg & oFichada.Fecha & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & "00" & oFichada.Fecha & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & "00" & Format(CInt(oFichada.Numero), "00000000") & tarprov
        ElseIf sFormato = "H" Then
            tempo = Mid(oFichada.Fecha, 1, 4) & "/" & Mid(oFichada.Fecha, 5, 2) & "/" & Mid(oFichada.Fecha, 7, 2)
            sRet = tempo & "," & fHoraIntStr(oFichada.Hora) & "," & Format(CInt(oFichada.Numero), "000000") & "," & Format(CInt(oFichada.Registrador), "0000")
        ElseIf sFormato = "D" Then
            If oFichada.Evento = 0 Then snivel = "E"
            If oFichada.Evento = 1 Then snivel = "S"
            If oFichada.Evento > 1 Then snivel = "D"
            tarprov = fBuscarDescripcion("select per_tarjeta as descripcion from personas where per_numero = " & CLng(Val(oFichada.Numero)), oCnx)
            ' Uses the record's own FechaSTR and HoraSTR texts and the card number looked up for
            ' the person. The card is padded to eight digits via Val, so a missing card prints
            ' "00000000".
            sRet = Format(Val(oFichada.Registrador), "00") & ";" & Format(Val(oFichada.Numero), "00000") & ";" & Format(Val(tarprov), "00000000") & ";" & oFichada.FechaSTR & ";" & oFichada.HoraSTR & ";" & snivel
        ElseIf sFormato = "W" Then
            If oFichada.Evento = 0 Then snivel = "E"
            If oFichada.Evento = 1 Then snivel = "S"
            If oFichada.Evento > 1 Then snivel = "D"
            sRet = Format(Val(oFichada.Numero), "00000000") & " " & Mid(oFichada.Fecha, 7, 2) & "-" & Mid(oFichada.Fecha, 5, 2) & "-" & Mid(oFichada.Fecha, 1, 4) & " " & oFichada.HoraSTR & " " & snivel
        ElseIf sFormato = "N" Then
            If oFichada.Evento = 0 Then snivel = "E"
            If oFichada.Evento = 1 Then snivel = "S"
            If oFichada.Evento > 1 Then snivel = "D"
            sRet = Format(Val(oFichada.Numero), "00000000") & " " & Mid(oFichada.Fecha, 7, 2) & "/" & Mid(oFichada.Fecha, 5, 2) & "/" & Mid(oFichada.Fecha, 1, 4) & " " & oFichada.HoraSTR & " " & snivel & "   " & Format(oFichada.Registrador, "000")
        Else
            sRet = Format(CInt(oFichada.Numero), "00000") & " " & tempo & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00") & " " & snivel
        End If
        Return sRet
    End Function
    ''' <summary>
    ''' Formats a card number for a device model: when sModelo converts to 6 the width is ten
    ''' digits, otherwise five. Shorter numbers are zero-padded through CLng, which throws on
    ''' non-numeric text, and longer ones keep their rightmost digits. Example: "123" gives "00123",
    ''' and "1234567" gives "34567".
    ''' </summary>
    Public Function fFormatearTarjetaChekin(ByVal sTarjeta As String, ByVal sModelo As String) As String
        Dim sRet As String = ""
        If sModelo <> 6 Then
            If sTarjeta.Length <= 5 Then sRet = Format(CLng(sTarjeta), "00000")
            If sTarjeta.Length > 5 Then sRet = Microsoft.VisualBasic.Right(sTarjeta, 5)
        Else
            If sTarjeta.Length <= 10 Then sRet = Format(CLng(sTarjeta), "0000000000")
            If sTarjeta.Length > 10 Then sRet = Microsoft.VisualBasic.Right(sTarjeta, 10)
        End If
        Return sRet
    End Function
    ''' <summary>
    ''' Concatenates the hex code of each character with no padding or separators, so codes below 16
    ''' contribute one digit and the output cannot always be split back. Example: "A1" gives "4131".
    ''' </summary>
    Public Function fStrAscii(ByVal sDato As String) As String
        Dim sRet As String = ""
        For i As Integer = 1 To sDato.Length
            sRet = sRet & Hex(Asc(Mid(sDato, i, 1)))
        Next
        Return sRet
    End Function
    ''' <summary>
    ''' Keeps only the digit characters and converts them, so "COM12" gives 12 and text with no
    ''' digits gives 0.
    ''' </summary>
    Public Function fNumeroPuerto(ByVal sPuerto As String) As Integer
        Dim iPos As Integer
        Dim iRet As Integer = 0
        Dim sNumero As String = ""
        For iPos = 0 To sPuerto.Length - 1
            If IsNumeric(sPuerto(iPos)) Then
                sNumero = sNumero & sPuerto(iPos)
            End If
        Next
        If sNumero <> "" Then iRet = sNumero
        Return iRet
    End Function
    ''' <summary>
    ''' Unknown model names fall back to 1, the code of "Rugby COM"; fTextoModelo returns "" for
    ''' unknown codes.
    ''' </summary>
    Public Function fTipoModelo(ByVal sModelo As String) As Integer
        Dim iModelo As Integer = 1
        Select Case sModelo
            Case "OPTUM"
                iModelo = 3
            Case "Chekin II"
                iModelo = 4
            Case "Chekin XXI"
                iModelo = 5
            Case "Chekin w34"
                iModelo = 6
            Case "Rugby COM"
                iModelo = 1
            Case "Rugby USB"
                iModelo = 2
            Case Else

        End Select
        Return iModelo
    End Function
    Public Function fTextoModelo(ByVal iModelo As Integer) As String
        Dim sModelo As String = ""
        Select Case iModelo
            Case 3
                sModelo = "OPTUM"
            Case 4
                sModelo = "Chekin II"
            Case 5
                sModelo = "Chekin XXI"
            Case 6
                sModelo = "Chekin w34"
            Case 1
                sModelo = "Rugby COM"
            Case 2
                sModelo = "Rugby USB"
        End Select
        Return sModelo
    End Function
    ''' <summary>
    ''' fCodigoEstado reverses these three labels exactly, and unknown input gives "" in both
    ''' directions.
    ''' </summary>
    Public Function fTextoEstado(ByVal codEstado As String) As String
        Dim sEstado As String = ""
        Select Case codEstado
            Case "H"
                sEstado = "Habilitado"
            Case "I"
                sEstado = "Inhabilitado"
            Case "A"
                sEstado = "Por accesos"
            Case Else

        End Select
        Return sEstado
    End Function
    Public Function fCodigoEstado(ByVal msgEstado As String) As String
        Dim sEstado As String = ""
        Select Case msgEstado
            Case "Habilitado"
                sEstado = "H"
            Case "Inhabilitado"
                sEstado = "I"
            Case "Por accesos"
                sEstado = "A"
            Case Else

        End Select
        Return sEstado
    End Function
    ''' <summary>
    ''' Unknown codes and labels both fall back to Empleado / 0 in the two directions.
    ''' </summary>
    Public Function fTipoMsgPersona(ByVal tipo As Integer) As String
        Dim sTipo As String
        Select Case tipo
            Case 0
                sTipo = "Empleado"
            Case 1
                sTipo = "Permanente"
            Case 2
                sTipo = "Visita"
            Case Else
                sTipo = "Empleado"
        End Select
        Return sTipo
    End Function
    Public Function fMsgTipoPersona(ByVal msg As String) As Integer
        Dim iTipo As Integer
        Select Case msg
            Case "Empleado"
                iTipo = 0
            Case "Permanente"
                iTipo = 1
            Case "Visita"
                iTipo = 2
            Case Else
                iTipo = 0
        End Select
        Return iTipo
    End Function
    ''' <summary>
    ''' Select Case takes the first matching case, so 21 returns "S-Habilitada"; fMsgTipoEvento maps
    ''' both "S-Habilitada" and "S-Optum" to 21.
    ''' </summary>
    Public Function fTipoMsgEvento(ByVal tipo As Integer) As String
        Dim sTipo As String
        Select Case tipo
            Case "12"
                sTipo = "E-Inhabilitada"
            Case "11"
                sTipo = "E-Habilitada"
            Case "21"
                sTipo = "S-Habilitada"
            Case "22"
                sTipo = "S-Inhabilitada"
            Case "13"
                sTipo = "P-Abierta"
            Case "14"
                sTipo = "P-Forzada"
            Case "15"
                sTipo = "P-Sin Uso"
            Case "30"
                sTipo = "AT-Sin Comunicacion"
            Case "31"
                sTipo = "AT-F.Hora"
            Case "32"
                sTipo = "AT-Reg. Erroneos"
            Case "0"
                sTipo = "Entrada ZK"
            Case "1"
                sTipo = "Salida ZK"
            Case "2"
                sTipo = "Sale pausa ZK"
            Case "3"
                sTipo = "Entra pausa ZK"
            Case "255"
                sTipo = "Sin evento ZK"
            Case "42"
                sTipo = "E-Manual"
            Case "43"
                sTipo = "S-Manual"
            Case "20"
                sTipo = "E-Optum"
            Case "21"
                sTipo = "S-Optum"
            Case "101"
                sTipo = "Eventos de Alarmas"
            Case "100"
                sTipo = "Eventos de Personas"
            Case "33"
                sTipo = "AT-Insercion BD"
            Case "34"
                sTipo = "AT-Fichada Invalida"
            Case "16"
                sTipo = "Apertura RTE"
            Case Else
                sTipo = "Desconocido"
        End Select
        Return sTipo
    End Function
    ''' <summary>
    ''' The string values assigned are converted to the Integer variable. An unknown label leaves
    ''' the default 0, which fTipoMsgEvento shows as "Entrada ZK".
    ''' </summary>
    Public Function fMsgTipoEvento(ByVal msg As String) As Integer
        Dim sTipo As Integer
        Select Case msg
            Case "E-Inhabilitada"
                sTipo = "12"
            Case "E-Habilitada"
                sTipo = "11"
            Case "S-Habilitada"
                sTipo = "21"
            Case "S-Inhabilitada"
                sTipo = "22"
            Case "P-Abierta"
                sTipo = "13"
            Case "P-Forzada"
                sTipo = "14"
            Case "P-Sin Uso"
                sTipo = "15"
            Case "AT-Sin Comunicacion"
                sTipo = "30"
            Case "AT-F.Hora"
                sTipo = "31"
            Case "AT-Reg. Erroneos"
                sTipo = "32"
            Case "E-Manual"
                sTipo = "42"
            Case "S-Manual"
                sTipo = "43"
            Case "E-Optum"
                sTipo = "20"
            Case "S-Optum"
                sTipo = "21"
            Case "Eventos de Alarmas"
                sTipo = "101"
            Case "Eventos de Personas"
                sTipo = "100"
            Case "Entrada ZK"
                sTipo = "0"
            Case "Salida ZK"
                sTipo = "1"
            Case "Sale pausa ZK"
                sTipo = "2"
            Case "Entra pausa ZK"
                sTipo = "3"
            Case "Sin evento ZK"
                sTipo = "255"
            Case "AT-Insercion BD"
                sTipo = "33"
            Case "AT-Fichada Invalida"
                sTipo = "34"
            Case "Apertura RTE"
                sTipo = "16"
        End Select
        Return sTipo
    End Function
    ''' <summary>
    ''' Unknown roles fall back to Fichador / 0 in both directions.
    ''' </summary>
    Public Function fTipoMsgEnroll(ByVal tipo As Integer) As String
        Dim sTipo As String
        Select Case tipo
            Case 0
                sTipo = "Fichador"
            Case 1
                sTipo = "Enrolador"
            Case 2
                sTipo = "Administrador"
            Case 3
                sTipo = "Supervisor"
            Case Else
                sTipo = "Fichador"
        End Select
        Return sTipo
    End Function
    Public Function fMsgTipoEnroll(ByVal msg As String) As Integer
        Dim iTipo As Integer
        Select Case msg
            Case "Fichador"
                iTipo = 0
            Case "Enrolador"
                iTipo = 1
            Case "Administrador"
                iTipo = 2
            Case "Supervisor"
                iTipo = 3
            Case Else
                iTipo = 0
        End Select
        Return iTipo
    End Function
    ''' <summary>
    ''' Each label carries its field layout as a template, and fMsgTipoFormato matches labels
    ''' character for character, so a change to a label here needs the same change there. Unknown
    ''' input falls back to "C" / "CRONOS".
    ''' </summary>
    Public Function fTipoMsgFormato(ByVal tipo As String) As String
        Dim sTipo As String
        Select Case tipo
            Case "C"
                sTipo = "CRONOS"
            Case "S"
                sTipo = "SAP LAN = NNNNNNNNnnnnnnnnAAAAmmDDhhmmAAAAmmDDhhmm00P eeRRR"
            Case "1"
                sTipo = "SAP CC = tttttttttt dd/mm/aaaa hh:mm rrrrr ee"
            Case "2"
                sTipo = "SAP PECOM = eeeRRRRddMMaaaaHHmmSSddMMaaaaHHmmSSttttttttLLLLLLLL"
            Case "T"
                sTipo = "SOFTLAND = e;nnnnn;aaaaMMdd;hhMM"
            Case "P"
                sTipo = "PEN-ZK"
            Case "8"
                sTipo = "REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee"
            Case "A"
                sTipo = "REGIS10 = = tttttttttt dd/mm/aaaa hh:mm rr ee"
            Case "X"
                sTipo = "AdBioTek"
            Case "N"
                sTipo = "REIWIN = tttttttt dd/mm/aaaa hh:mm e   rrr"
            Case "Z"
                sTipo = "ZK-2008"
            Case "H"
                sTipo = "RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr"
            Case "D"
                sTipo = "EDESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e"
            Case "W"
                sTipo = "PWA = tttttttt dd-mm-aaaa hh:mm E"
            Case Else
                sTipo = "CRONOS"
        End Select
        Return sTipo
    End Function
    Public Function fMsgTipoFormato(ByVal msg As String) As String
        Dim sTipo As String
        Select Case msg
            Case "CRONOS"
                sTipo = "C"
            Case "SAP LAN = NNNNNNNNnnnnnnnnAAAAmmDDhhmmAAAAmmDDhhmm00P eeRRR"
                sTipo = "S"
            Case "SAP CC = tttttttttt dd/mm/aaaa hh:mm rrrrr ee"
                sTipo = "1"
            Case "SAP PECOM = eeeRRRRddMMaaaaHHmmSSddMMaaaaHHmmSSttttttttLLLLLLLL"
                sTipo = "2"
            Case "SOFTLAND = e;nnnnn;aaaaMMdd;hhMM"
                sTipo = "T"
            Case "PEN-ZK"
                sTipo = "P"
            Case "REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee"
                sTipo = "8"
            Case "REGIS10 = = tttttttttt dd/mm/aaaa hh:mm rr ee"
                sTipo = "A"
            Case "AdBioTek"
                sTipo = "X"
            Case "REIWIN = tttttttt dd/mm/aaaa hh:mm e   rrr"
                sTipo = "N"
            Case "ZK-2008"
                sTipo = "Z"
            Case "RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr"
                sTipo = "H"
            Case "EDESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e"
                sTipo = "D"
            Case "PWA = tttttttt dd-mm-aaaa hh:mm E"
                sTipo = "W"
            Case Else
                sTipo = "C"
        End Select
        Return sTipo
    End Function
    Public Function fOrdenarLista(ByVal oLista As ListView, ByVal iIndice As Integer) As ListView
        Dim i As Integer
        Dim itemA As New ListViewItem
        If iIndice = 0 Then
        End If
        For i = 0 To oLista.Items.Count - 1
        Next
        Return oLista
    End Function
    ''' <summary>
    ''' Finds the department id by exact name using a positional "?" parameter; a Nothing name is
    ''' sent as "". The connection is opened if it is closed and is left open afterwards. When
    ''' several rows match, the last DEPTID read wins, and no match or an error returns -1.
    ''' </summary>
    Public Function fBuscarIdGrupoATT(ByVal sDes As String, ByVal cnxATT As System.Data.OleDb.OleDbConnection) As Long
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim dr_Reader As System.Data.OleDb.OleDbDataReader
        Dim iRet As Long = -1
        Try
            cmd.Connection = cnxATT
            If cnxATT.State = ConnectionState.Closed Then cnxATT.Open()
            cmd.CommandText = "select deptid, deptname from departments where deptname = ?"
            cmd.Parameters.AddWithValue("?", If(sDes, ""))
            dr_Reader = cmd.ExecuteReader
            While dr_Reader.Read
                iRet = dr_Reader!DEPTID
            End While
            dr_Reader.Close()
        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message & " buscando al grupo. CMD: " & cmd.CommandText, "Rutina fBuscarIdGrupoATT", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iRet
    End Function
    ''' <summary>
    ''' Queries WMI for the BIOS serial and returns it from the first object that has one. A null
    ''' SerialNumber makes ToString throw, which is swallowed so the next object is tried; with no
    ''' usable value the text "BSNDesconocido" is returned.
    ''' </summary>
    Public Function fGetBIOSserNo() As String
        Dim searcher As _
            New Management.ManagementObjectSearcher( _
             "root\CIMV2", "SELECT * FROM Win32_BIOS")
        For Each queryObj As Management.ManagementObject In searcher.Get()
            Try
                Return queryObj.GetPropertyValue("SerialNumber").ToString()
            Catch
            End Try
        Next
        Return "BSNDesconocido"
    End Function
    ''' <summary>
    ''' Product codes and names pair with fProductoStrInt. Unknown codes show "Opcom XXI" and
    ''' unknown names give 10, so 10 and "Opcom XXI" correspond in both directions.
    ''' </summary>
    Public Function fProductoIntStr(ByVal iModulo As Integer) As String
        Select Case iModulo
            Case 11
                Return "Asis XXI"
            Case 12
                Return "F22 Net"
            Case 23
                Return "Chekin XXI"
            Case 1123
                Return "Asis / Chekin XXI"
            Case 1223
                Return "F22net / Chekin XXI"
            Case Else
                Return "Opcom XXI"
        End Select
    End Function
    Public Function fProductoStrInt(ByVal sProd As String) As Integer
        Select Case sProd
            Case "Asis XXI"
                Return 11
            Case "F22 Net"
                Return 12
            Case "Chekin XXI"
                Return 23
            Case "Asis / Chekin XXI"
                Return 1123
            Case "F22net / Chekin XXI"
                Return 1223
            Case Else
                Return 10
        End Select
    End Function
    ''' <summary>
    ''' Builds a Date from a yyyyMMdd string and a minute count by adding offsets to the first day
    ''' of year 1 instead of parsing text, so the start value reads the same in d/M and M/d
    ''' cultures. Months are added before days, so day 31 is never clamped. Minute counts beyond one
    ''' day, or negative ones, roll the date: 1500 adds 25 hours and lands at 01:00 the next day,
    ''' and -60 gives 23:00 the day before. Non-numeric pieces throw to the caller.
    ''' </summary>
    Public Function fFechaStrDate(ByVal sFecha As String, ByVal iHora As Integer) As Date
        Dim dFecha As Date = "1/1/0001"
        Dim ano As String = Mid(sFecha, 1, 4)
        Dim mes As String = Mid(sFecha, 5, 2)
        Dim dia As String = Mid(sFecha, 7, 2)
        Dim sHor As String = iHora \ 60
        Dim sMin As String = iHora Mod 60
        dFecha = dFecha.AddYears(ano - 1)
        dFecha = dFecha.AddMonths(mes - 1)
        dFecha = dFecha.AddDays(dia - 1)
        dFecha = dFecha.AddHours(sHor)
        dFecha = dFecha.AddMinutes(sMin)
        Return dFecha
    End Function
    ''' <summary>
    ''' Waits by polling the clock and pumping the message loop with DoEvents, so the window stays
    ''' responsive. Other event handlers, including ones that call back into this code, can run
    ''' during the wait, and the loop keeps a processor busy meanwhile.
    ''' </summary>
    Public Sub pausa(ByVal seg As Integer)
        Dim fnow As DateTime
        fnow = Now.AddSeconds(seg)
        While Now < fnow
            My.Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' Parses the hex text with Val and the "&amp;h" prefix and returns the character with that
    ''' code, so "41" gives "A"; empty or non-hex text gives code 0.
    ''' </summary>
    Public Function hextostr(ByVal dato As String) As String
        Return Chr(Val("&h" & dato))
    End Function
    ''' <summary>
    ''' Convierte una cadena en formato ASCII a un cadena hexadecimal.
    ''' </summary>
    Public Function StrToHex(ByVal AsciiStr As String) As String
        Dim i As Integer = 0
        Dim sChar As String = ""
        Dim sHex As String = ""
        Dim sReturn As String = ""

        For i = 0 To AsciiStr.Length - 1
            sChar = AsciiStr(i)

            ' Each character becomes its code page 850 byte as two uppercase hex digits followed
            ' by a space, including after the last one. Example: "AB" gives "41 42 ", the spacing
            ' that checksum reads.
            sHex = AscExt(sChar).ToString("X")

            If sHex.Length < 2 Then
                sHex = "0" & sHex
            End If

            sReturn = sReturn & sHex & " "

        Next

        Return sReturn
    End Function
    ''' <summary>
    ''' Esta funcion permite representar los caracteres del ASCII extendido (rango 128 y mayor).
    ''' </summary>
    ''' <param name="vASCII">Byte del caracter del ASCII Extendido.</param>
    ''' <returns>devuelve el byte correspondiente a la conversión del codigo ASCII extendido a Caracter.</returns>
    Public Function ChrExt(ByVal vASCII As Byte) As String
        Dim caracter As String = ""
        Dim bytes As Byte() = New Byte(0) {}
        bytes(0) = vASCII
        ' Decodes the single byte with code page 850, so values 128 to 255 map to that code page's
        ' characters rather than Latin-1.
        caracter = System.Text.Encoding.GetEncoding(850).GetString(bytes)
        Return caracter
    End Function
    ''' <summary>
    ''' Esta funcion permite obtener el código ascii de los caracteres del ASCII extendido (rango 128 y mayor).
    ''' </summary>
    ''' <param name="vCHAR">caracter a convertir en byte.</param>
    ''' <returns>devuelve el byte correspondiente a la conversión del caracter a codigo ASCII extendido.</returns>
    Public Function AscExt(ByVal vCHAR As Char) As Byte
        Dim caracter As Byte = 0
        ' Code page 850 is single-byte, so the first byte is the whole encoding of the character.
        caracter = System.Text.Encoding.GetEncoding(850).GetBytes(CStr(vCHAR))(0)
        Return caracter
    End Function
    ''' <summary>
    ''' XORs the code page 850 bytes of every character and returns the result as a character; "AB"
    ''' gives 0x41 xor 0x42 = 0x03. The loop counter is a Byte, so the bound Linea.Length - 1 must
    ''' fit in 0-255. An empty string, or one longer than 256 characters, raises OverflowException.
    ''' </summary>
    Public Function CalcularXOR(ByVal Linea As String) As Char
        Dim xorCalculado As Byte
        For i As Byte = 0 To Linea.Length - 1
            xorCalculado = xorCalculado Xor AscExt(Linea.Substring(i, 1))
        Next
        Return ChrExt(xorCalculado)
    End Function
    ''' <summary>
    ''' Writes one line to a log file, first rotating it when it exceeds 512000 bytes. The old
    ''' content is copied to a name with a "-yyyyMMdd-HHmm" suffix and deleted, so the line starts a
    ''' new file whatever bAppend says. Returns True on success and leaves sResultado unchanged, or
    ''' False with the exception message in sResultado. A second rotation in the same minute finds
    ''' the copy target already there and fails.
    ''' </summary>
    Public Function escribirArchivo(ByVal sArchivo As String, ByVal sLinea As String, ByVal bAppend As Boolean, ByRef sResultado As String) As Boolean
        Dim bRES As Boolean = False
        Try
            If My.Computer.FileSystem.FileExists(sArchivo) Then
                If My.Computer.FileSystem.GetFileInfo(sArchivo).Length > 512000 Then
                    My.Computer.FileSystem.CopyFile(sArchivo, sArchivo & "-" & Format(Now, "yyyyMMdd-HHmm"))
                    My.Computer.FileSystem.DeleteFile(sArchivo)
                End If
            End If
            Dim oSW As New StreamWriter(sArchivo, bAppend)
            oSW.WriteLine(sLinea)
            oSW.Close()
            bRES = True
        Catch ex As Exception
            sResultado = ex.Message
        End Try
        Return bRES
    End Function
    ''' <summary>
    ''' Funcion que se encarga de verificar la integridad basica del dato.
    ''' </summary>
    ''' <param name="sTouch">Numero de persona</param>
    ''' <param name="sfecha">Fecha[dd/mm/aaaa] con mascara</param>
    ''' <returns>Booleano</returns>
    Public Function validarFichada(ByVal sTouch As String, ByVal sfecha As String, ByVal sHora As String, ByVal sEvento As String, ByRef sResultado As String) As Boolean
        Dim bRes As Boolean = True
        sResultado = ""
        sTouch = Trim(sTouch)
        ' A touch shorter than four characters after trimming reports only that error and skips
        ' the other checks.
        If sTouch.Length < 4 Then
            sResultado = "touch invalido. " : bRes = False
        Else
            ' Day and month are outside any Try, so non-numeric text there raises to the caller.
            ' Only upper bounds are tested, so "00" passes.
            If CInt(Mid(sfecha, 1, 2)) > 31 Then sResultado = sResultado & "dia invalido. " : bRes = False
            If CInt(Mid(sfecha, 4, 2)) > 12 Then sResultado = sResultado & "mes invalido. " : bRes = False
            Try
                ' Hours up to 24 and minutes up to 60 pass. Each failing check appends its own
                ' text, so several errors accumulate, e.g. "hora invalido. minutos invalidos. ".
                If CInt(Mid(sHora, 1, 2)) > 24 Then sResultado = sResultado & "hora invalido. " : bRes = False
            Catch ex As Exception
                sResultado = sResultado & "hora invalido. " : bRes = False
            End Try
            Try
                If CInt(Mid(sHora, 4, 2)) > 60 Then sResultado = sResultado & "minutos invalidos. " : bRes = False
            Catch ex As Exception
                sResultado = sResultado & "minutos invalidos. " : bRes = False
            End Try
            Try
                ' Only event codes 30 and 31 are accepted.
                If CInt(sEvento) <> 30 And CInt(sEvento) <> 31 Then sResultado = sResultado & "evento invalido. " : bRes = False
            Catch ex As Exception
                sResultado = sResultado & "evento invalido. " : bRes = False
            End Try
        End If
        Return bRes
    End Function
    ''' <summary>
    ''' Works on the same ListView instance it returns. Rows at odd indexes (the second, fourth and
    ''' so on) get the color on the item and on subitems from 1 onward, since subitem 0 is the item
    ''' itself. Subitem colors show only when the item's UseItemStyleForSubItems is False.
    ''' </summary>
    Public Function fInterlinearLista(ByVal lvLista As ListView, ByVal fColor As Color) As ListView
        Dim i, j As Integer
        Dim oLista As ListView
        oLista = lvLista
        For i = 0 To oLista.Items.Count - 1
            If fEsImpar(i) Then
                oLista.Items(i).BackColor = fColor
                For j = 1 To oLista.Items(i).SubItems.Count - 1
                    oLista.Items(i).SubItems(j).BackColor = fColor
                Next
            End If
        Next
        Return oLista
    End Function
    ''' <summary>
    ''' Returns True when every character is 0-9, A-F or a-f, so "1aF" gives True and "G1" gives
    ''' False. The empty string returns True because the loop never runs.
    ''' </summary>
    Public Function fEsDigitoHexa(ByVal sNumero As String) As Boolean
        Dim i As Integer
        For i = 0 To sNumero.Length - 1
            If sNumero(i) = "0" Or sNumero(i) = "1" Or sNumero(i) = "2" Or sNumero(i) = "3" Or sNumero(i) = "4" Or sNumero(i) = "5" Then

            ElseIf sNumero(i) = "6" Or sNumero(i) = "7" Or sNumero(i) = "8" Or sNumero(i) = "9" Or sNumero(i) = "A" Then

            ElseIf sNumero(i) = "B" Or sNumero(i) = "C" Or sNumero(i) = "D" Or sNumero(i) = "E" Or sNumero(i) = "F" Then

            ElseIf sNumero(i) = "a" Or sNumero(i) = "b" Or sNumero(i) = "c" Or sNumero(i) = "d" Or sNumero(i) = "e" Or sNumero(i) = "f" Then

            Else
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Pads sTexto with the filler until it reaches iLongitud characters: on the right when
    ''' alineadoIzquierda is True, on the left otherwise. Text already that long or longer is
    ''' returned unchanged, not cut. Example: ("42", 5, "0", False) gives "00042", and with True
    ''' gives "42000". A multi-character filler is added once per missing position, so the result
    ''' can exceed iLongitud.
    ''' </summary>
    Public Function fFormatearTexto(ByVal sTexto As String, ByVal iLongitud As Integer, ByVal sCaracterRelleno As String, ByVal alineadoIzquierda As Boolean) As String
        If iLongitud = 0 Then Return sTexto
        Dim j As Integer = 0
        Dim sRes As String = ""
        If alineadoIzquierda Then
            sRes = sTexto
            For j = 1 To iLongitud - sTexto.Length
                sRes = sRes & sCaracterRelleno
            Next
        Else
            For j = 1 To iLongitud - sTexto.Length
                sRes = sRes & sCaracterRelleno
            Next
            sRes = sRes & sTexto
        End If
        Return sRes
    End Function
    ''' <summary>
    ''' XORs hex byte pairs and returns the value in hex without padding. Left(Right(dato, sz - i),
    ''' 2) is the two characters starting at zero-based offset i.
    ''' </summary>
    Public Function checksum(ByVal dato As String) As String
        Dim i As Integer
        Dim cksum As Integer = 0
        Dim sz As Integer
        sz = Len(dato)
        For i = 0 To sz - 1 Step 2

            cksum = cksum Xor Val("&H" & Left(Right(dato, sz - i), 2))
            ' Together with Step 2 this advances i by three per pass, reading pairs at offsets 0,
            ' 3 and 6, which fits the "41 42 " spacing produced by StrToHex. Example: "41 42 "
            ' gives 0x41 xor 0x42 = 3, returned as "3".
            i = i + 1
        Next
        Return Hex(cksum)
    End Function
End Module
