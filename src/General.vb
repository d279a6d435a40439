' Holds the application's shared state and the routines that fill it: module-level objects for the
' OleDb connection, system and communication settings, two cUsuario instances and the cSereno,
' cRegistrador, cTouch, cRecorrido and cRonda instances, plus groups of constants that pair stored
' codes with display labels (the msg- ones). pInicializarAplicacion must run first, because it
' creates every shared object and loads database settings from info.cfg beside the executable,
' writing that file with Access defaults if it is absent. pLeerCFG then fills company, timeout and
' retry settings from the cfg table. The pCargar routines run a caller-supplied query to fill
' ListViews and combo boxes.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Partial Module General
    Public Rpta_serie As String

    Public sysTimeOut As Integer
    ''' <summary>
    ''' Every object field from here down is Nothing until pInicializarAplicacion creates it, so any
    ''' routine that touches them assumes that call has already run.
    ''' </summary>
    Public oSistemaCFG As sistemaCFG
    ''' <summary>
    ''' Created without a connection string by pInicializarAplicacion; pCargarSerenos,
    ''' pCargarRecorridos and pCargarRondas open it on demand when it is closed and leave it open
    ''' afterwards.
    ''' </summary>
    Public oCNX As OleDbConnection
    Public oComunicacionCFG As comunicacionCFG
    Public oSereno As cSereno
    Public oRegistrador As cRegistrador
    ''' <summary>
    ''' oUsuarioLogueado and oUsuario are separate instances; pInicializarAplicacion gives an id
    ''' (-3) only to oUsuarioLogueado.
    ''' </summary>
    Public oUsuarioLogueado As cUsuario
    Public oUsuario As cUsuario
    Public oTouch As cTouch
    Public oRecorrido As cRecorrido
    Public oRonda As cRonda

    Public Const pOpcom As String = "Opcom XXI"
    Public Const pF22 As String = "F22 Net"
    Public Const pAsisXXI As String = "Asis XXI"
    Public Const pAsisWP As String = "Asis WP"
    Public Const pChekinXXI As String = "Chekin XXI"
    Public Const pAsisChekinXXI As String = "Asis / Chekin XXI"
    Public Const pF22ChekinXXI As String = "F22net / Chekin XXI"
    Public Const pAgenteCCZK As String = "Agente CCZK"

    ''' <summary>
    ''' Unit codes are not in size order (hour 0, minute 1, second 2, day 3), so compare against
    ''' these constants rather than by numeric magnitude.
    ''' </summary>
    Public Const tMIN As Integer = 1
    Public Const tHORA As Integer = 0
    Public Const tSEG As Integer = 2
    Public Const tDIA As Integer = 3
    Public Const tHORAS As String = "H"
    Public Const tVECES As String = "V"

    ''' <summary>
    ''' Form mode codes; tREFRESH continues the numbering after the three modes that have msg
    ''' labels.
    ''' </summary>
    Public Const tVIEW As Integer = 0
    Public Const tNEW As Integer = 1
    Public Const tEDIT As Integer = 2
    Public Const msgNEW As String = "Alta"
    Public Const msgEDIT As String = "Edicion"
    Public Const msgDEL As String = "Baja"
    Public Const tREFRESH As Integer = 3

    ''' <summary>
    ''' Result codes: eOK is 0, eID through eDESCONOCIDO run from -1 down to -11, and eARCHIVO is
    ''' the one positive value in the group.
    ''' </summary>
    Public Const eID As Integer = -1
    Public Const eAPYNOM As Integer = -2
    Public Const eTarjeta As Integer = -3
    Public Const eIDEnroll As Integer = -4
    Public Const eDOC As Integer = -5
    Public Const eDES As Integer = -6
    Public Const eIP As Integer = -7
    Public Const eLOGIN As Integer = -8
    Public Const eCODIGO As Integer = -9
    Public Const eLEGAJO As Integer = -10
    Public Const eDESCONOCIDO As Integer = -11
    Public Const eARCHIVO As Integer = 12
    Public Const eOK As Integer = 0
    Public Const strOK As String = "OK"

    ''' <summary>
    ''' Device model codes run 1 to 6 in the order COM, USB, OPTUM and then the three Chekin
    ''' variants; each msg constant below is the label for the code of the same suffix.
    ''' </summary>
    Public Const mCHK2 As Integer = 4
    Public Const mCHK3 As Integer = 5
    Public Const mCHK4 As Integer = 6
    Public Const mOPTUM As Integer = 3
    Public Const mCOM As Integer = 1
    Public Const mUSB As Integer = 2
    Public Const msgOPTUM As String = "OPTUM"
    Public Const msgCOM As String = "Rugby COM"
    Public Const msgUSB As String = "Rugby USB"
    Public Const msgCHK2 As String = "Chekin II"
    Public Const msgCHK3 As String = "Chekin XXI"
    Public Const msgCHK4 As String = "Chekin w34"

    ''' <summary>
    ''' Link type codes; tUSB has no msg label here.
    ''' </summary>
    Public Const tSERIE As Integer = 0
    Public Const tETH As Integer = 1
    Public Const tUSB As Integer = 2
    Public Const msgSERIE As String = "Serie"
    Public Const msgETH As String = "Ethernet"

    Public Const tPEN As Integer = 2

    Public Const pVIEW = 1
    Public Const pABM = 0

    Public Const tEMPRESA As String = "E"
    Public Const tPERSONA As String = "P"

    Public Const msgCambioHorario As String = "Cambio de horario"
    Public Const msgJustificacion As String = "Justificacion"
    Public Const msgAutorizacion As String = "Autorizacion"
    Public Const msgFeriado As String = "Feriado"

    Public Const tJUS As String = "J"
    Public Const tCH As String = "H"
    Public Const tFER As String = "F"
    Public Const tAUT As String = "A"

    ''' <summary>
    ''' Schedule type codes are stored as the strings "1" to "7", not as numbers, so comparisons
    ''' must use these string constants.
    ''' </summary>
    Public Const tFP As String = "1"
    Public Const tFC As String = "2"
    Public Const tFF As String = "3"
    Public Const tRP As String = "4"
    Public Const tRC As String = "5"
    Public Const tRF As String = "6"
    Public Const tSH As String = "7"
    Public Const msgFP As String = "F.Partido"
    Public Const msgFC As String = "F.Corrido"
    Public Const msgFF As String = "F.Flexible"
    Public Const msgRP As String = "R.Partido"
    Public Const msgRC As String = "R.Corrido"
    Public Const msgRF As String = "R.Flexible"
    Public Const msgSH As String = "Sin horario"

    ''' <summary>
    ''' One-letter codes repeat across groups (tTEO and tTOTAL are both "T", tCH and tHORAS both
    ''' "H"), so a code only has meaning together with the field it was read from.
    ''' </summary>
    Public Const tTEO As String = "T"
    Public Const tREAL As String = "R"
    Public Const tNO As String = "N"
    Public Const tSI As String = "S"
    Public Const tPARCIAL As String = "P"
    Public Const tTOTAL As String = "T"

    Public Const msgPARCIAL As String = "Parcial"
    Public Const msgTOTAL As String = "Total"
    Public Const msgTEO As String = "Teorica"
    Public Const msgREAL As String = "Real"
    Public Const msgNODES As String = "No descontar"

    Public Const tAUSENTE As String = "A"
    Public Const tIMPAR As String = "I"
    Public Const tTARDE As String = "T"
    Public Const tANTICIPADO As String = "S"
    Public Const tFALTAREG As String = "R"
    Public Const tPSP As String = "P"
    Public Const tPAUSA_HORARIO As String = "H"
    Public Const tPAUSA_EXCESO As String = "E"

    ''' <summary>
    ''' The msg labels for these anomaly codes are the same single letters as the codes themselves.
    ''' </summary>
    Public Const msgAUSENTE As String = "A"
    Public Const msgIMPAR As String = "I"
    Public Const msgTARDE As String = "T"
    Public Const msgANTICIPADO As String = "S"
    Public Const msgFALTAREG As String = "R"
    Public Const msgPSP As String = "P"
    Public Const msgPAUSA_HORARIO As String = "H"
    Public Const msgPAUSA_EXCESO As String = "E"

    ''' <summary>
    ''' Concept ids cover 1 to 25 with no gaps, but not grouped by kind: cptoNocturnas is 24 and
    ''' cptoExtrasFeriadoNocturnas is 25, after cptoPremio.
    ''' </summary>
    Public Const cptoNormales As Integer = 1
    Public Const cptoExtrasId3 As Integer = 3
    Public Const cptoExtrasId4 As Integer = 4
    Public Const cptoExtrasId5 As Integer = 5
    Public Const cptoExtrasFeriado As Integer = 6
    Public Const cptoNocturnas As Integer = 24
    Public Const cptoNocturnasNormales As Integer = 2
    Public Const cptoNocturnasExtrasId3 As Integer = 7
    Public Const cptoNocturnasExtrasId4 As Integer = 8
    Public Const cptoNocturnasExtrasId5 As Integer = 9
    Public Const cptoPausa As Integer = 10
    Public Const cptoPausaExceso As Integer = 11
    Public Const cptoTarde As Integer = 12
    Public Const cptoAnticipada As Integer = 13
    Public Const cptoAusencia As Integer = 14
    Public Const cptoPosibles As Integer = 15
    Public Const cptoReales As Integer = 16
    Public Const cptoDAusencia As Integer = 17
    Public Const cptoVTarde As Integer = 18
    Public Const cptoVAnticipada As Integer = 19
    Public Const cptoDTrabajados As Integer = 20
    Public Const cptoDFeriadoNoTrabajado As Integer = 21
    Public Const cptoDFeriado As Integer = 22
    Public Const cptoPremio As Integer = 23
    Public Const cptoExtrasFeriadoNocturnas As Integer = 25

    'INFORMES
    Public Const tENTSAINF As String = "Entradas y Salidas"
    ''' <summary>
    ''' Report titles and export targets shown to the user; tPERIODO, tFECHA, tFECHAES and tPER, and
    ''' the ord constants, are further labels.
    ''' </summary>
    Public Const tANORMINF As String = "Parte Diario"
    Public Const tRESHOINF As String = "Resumen de horas a liquidar"
    Public Const tFICHAINF As String = "Ficha Individual"
    Public Const tSSJJ As String = "Exportacion a SSJJ"
    Public Const tHSEF As String = "Horas entre fichadas"
    Public Const tEstJus As String = "Estadistica de Ausentismo"
    Public Const tASISPRO As String = "AsisPRO-10"
    Public Const tASISPRO9 As String = "AsisPRO-9"
    Public Const tASISXXI As String = "AsisXXI"
    Public Const tASISXXIFECHAS As String = "Sap Moto"
    Public Const tTANGO1 As String = "Tango Maro"
    Public Const tEXCEL As String = "EXCEL"
    Public Const tPDF As String = "PDF"
    Public Const tPERIODO As String = "Periodo"
    Public Const tFECHA As String = "Fecha"
    Public Const tFECHAES As String = "Fecha + E/S"
    Public Const tPER As String = "Persona"
    Public Const ordLEGAJO As String = "Legajo"
    Public Const ordFECHA As String = "Fecha"
    Public Const ordAPYNOM As String = "Apellido, nombre"
    Public Const ordVISITADO As String = "Visitado"
    Public Const ordEmpVISITA As String = "Empresa visita"
    Public Const ordREGISTRADOR As String = "Registrador"
    Public Const ordFICHADA As String = "idFichada"
    ''' <summary>
    ''' One-character export format codes; each msg constant with the same suffix is the label for
    ''' that format and spells out its record layout as a letter pattern.
    ''' </summary>
    Public Const frmCRONOS As String = "C"
    Public Const frmPEN As String = "P"
    Public Const frmREGIS8 As String = "8"
    Public Const frmREGIS10 As String = "A"
    Public Const frmADBIOTEK As String = "X"
    Public Const frmSAP As String = "S"
    Public Const frmSAP1 As String = "1"
    Public Const frmNN As String = "N"
    Public Const frmZK2008 As String = "Z"
    Public Const frmSAP2 As String = "2"
    Public Const frmSOFTLAND As String = "T"
    Public Const frmRHPRO As String = "H"
    Public Const frmADESA As String = "D"
    Public Const frmPWA As String = "W"
    Public Const msgZK2008 As String = "ZK-2008"
    Public Const msgCRONOS As String = "CRONOS"
    Public Const msgPEN As String = "PEN-ZK"
    Public Const msgNN As String = "REIWIN = tttttttt dd/mm/aaaa hh:mm e   rrr"
    Public Const msgREGIS8 As String = "REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee"
    Public Const msgREGIS10 As String = "REGIS10 = = tttttttttt dd/mm/aaaa hh:mm rr ee"
    Public Const msgSAP As String = "SAP LAN = NNNNNNNNnnnnnnnnAAAAmmDDhhmmAAAAmmDDhhmm00P eeRRR"
    Public Const msgSAP1 As String = "SAP CC = tttttttttt dd/mm/aaaa hh:mm rrrrr ee"
    Public Const msgADBIOTEK As String = "AdBioTek"
    Public Const msgSAP2 As String = "SAP PECOM = eeeRRRRddMMaaaaHHmmSSddMMaaaaHHmmSSttttttttLLLLLLLL"
    Public Const msgSOFTLAND As String = "SOFTLAND = e;nnnnn;aaaaMMdd;hhMM"
    Public Const msgRHPRO As String = "RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr"
    Public Const msgADESA As String = "EDESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e"
    Public Const msgPWA As String = "PWA = tttttttt dd-mm-aaaa hh:mm E"

    ''' <summary>
    ''' Filter codes for anomaly state, with estTODOS selecting every state.
    ''' </summary>
    Public Const estFALTAJUS As String = "F"
    Public Const estCONANOR As String = "C"
    Public Const estSINANOR As String = "S"
    Public Const estTODOS As String = "T"

    'Perfiles
    Public Const tFICHADOR As Integer = 0
    ''' <summary>
    ''' Profile codes run 0 to 3, with msg labels in the same order.
    ''' </summary>
    Public Const tENROLADOR As Integer = 1
    Public Const tADMINISTRADOR As Integer = 2
    Public Const tSUPERVISOR As Integer = 3
    Public Const msgFichador As String = "Fichador"
    Public Const msgEnrolador As String = "Enrolador"
    Public Const msgAdministrador As String = "Administrador"
    Public Const msgSupervisor As String = "Supervisor"

    ''' <summary>
    ''' Alert levels; altOK shares the value 0 with eOK.
    ''' </summary>
    Public Const altOK As Integer = 0
    Public Const altERR As Integer = 1
    Public Const altADV As Integer = 2

    'Eventos de persona ZK
    Public Const tEZK As String = "0" 'ENTRADA CON HUELLA
    Public Const tSZK As String = "1" 'SALIDA CON HUELLA
    Public Const tEPZK As String = "2" 'SALIDA PAUSA CON HUELLA
    Public Const tSPZK As String = "3" 'RETORNO DE PAUSA CON HUELLA
    ''' <summary>
    ''' Stored as the string "255", so it never equals any of the four single-digit event codes
    ''' above.
    ''' </summary>
    Public Const tSEZK As String = "255" 'SIN EVENTO
    Public Const msgEZK As String = "Entrada ZK"
    Public Const msgSZK As String = "Salida ZK"
    Public Const msgEPZK As String = "Sale pausa ZK"
    Public Const msgSPZK As String = "Entra pausa ZK"
    Public Const msgSEZK As String = "Sin evento ZK"


    'Eventos de persona
    Public Const tEH As String = "11"
    ''' <summary>
    ''' Event codes are strings: two-digit values for individual events, while tEPersonas ("100")
    ''' and tEAlertas ("101") pair with the labels of the two event groups.
    ''' </summary>
    Public Const tEI As String = "12"
    Public Const tSaH As String = "21"
    Public Const tSaI As String = "22"
    Public Const tPA As String = "13"
    Public Const tPF As String = "14"
    Public Const tPSU As String = "15"
    Public Const tRTE As String = "16"
    Public Const tASC As String = "30"
    Public Const tAFH As String = "31"
    Public Const tARE As String = "32"
    Public Const tABD As String = "33"
    Public Const tAFI As String = "34"
    Public Const tEM As String = "42"
    Public Const tSM As String = "43"
    Public Const tEO As String = "20"
    Public Const tSO As String = "21"
    Public Const tEPersonas As String = "100"
    Public Const tEAlertas As String = "101"
    Public Const msgEM As String = "E-Manual"
    Public Const msgSM As String = "S-Manual"
    Public Const msgEH As String = "E-Habilitada"
    Public Const msgEI As String = "E-Inhabilitada"
    Public Const msgSaH As String = "S-Habilitada"
    Public Const msgSaI As String = "S-Inhabilitada"
    Public Const msgPA As String = "P-Abierta"
    Public Const msgPSU As String = "P-Sin Uso"
    Public Const msgPF As String = "P-Forzada"
    Public Const msgASC As String = "AT-Sin Comunicacion"
    Public Const msgAFH As String = "AT-F.Hora"
    Public Const msgARE As String = "AT-Reg. Erroneos"
    Public Const msgEPersonas As String = "Eventos de Personas"
    Public Const msgEAlarmas As String = "Eventos de Alarmas"
    Public Const msgABD As String = "AT-Insercion BD"
    Public Const msgAFI As String = "AT-Fichada Invalida"
    Public Const msgEO As String = "E-Optum"
    Public Const msgSO As String = "S-Optum"
    Public Const msgRTE As String = "Apertura RTE"

    ''' <summary>
    ''' Enable states as one-letter codes, with labels in the same order.
    ''' </summary>
    Public Const estHAB As String = "H"
    Public Const estINH As String = "I"
    Public Const estACC As String = "A"
    Public Const msgHAB As String = "Habilitado"
    Public Const msgINH As String = "Inhabilitado"
    Public Const msgACC As String = "Por accesos"

    ' TIPO DE PERSONA
    Public Const tEMPLEADO As Integer = 0
    Public Const tPERMANENTE As Integer = 1
    Public Const tVISITA As Integer = 2
    ''' <summary>
    ''' Integer 3 follows the three person types and has no msg label, unlike them.
    ''' </summary>
    Public Const ttodos As Integer = 3
    Public Const msgEMPLEADO As String = "Empleado"
    Public Const msgPERMANENTE As String = "Permanente"
    Public Const msgVISITA As String = "Visita"

    'BASES
    Public Const bdSQL As String = "SQL-Server"
    Public Const bdPG As String = "PostgreSQL"
    Public Const bdORACLE As String = "Oracle"
    Public Const bdFB As String = "Firebird"
    Public Const bdMySQL As String = "MySQL"
    ''' <summary>
    ''' Equals the tipoBD value written into a newly created info.cfg, so a fresh install reads back
    ''' as Access.
    ''' </summary>
    Public Const bdACC As String = "Access"

    ''' <summary>
    ''' frmHORA is a .NET custom time format; the other two are labels for alternative ways of
    ''' showing a duration.
    ''' </summary>
    Public Const frmHORA As String = "HH:mm"
    Public Const frmDECIMAL As String = "Decimal"
    Public Const frmMINUTO As String = "Minutos"

    Public Const tPTA As String = "P"
    Public Const tMOL As String = "M"
    Public Const tAUTO As String = "A"
    ''' <summary>
    ''' tMANUAL shares the value "M" with tMOL, so the two can only be told apart by context.
    ''' </summary>
    Public Const tMANUAL As String = "M"
    Public Const msgAUTO As String = "Automatico"
    Public Const msgMANUAL As String = "Manual"

    Public Const idSINCRO As Integer = -9999
#Region "MetodosDB"
    ''' <summary>
    ''' Copies company name, tax id, timeout and retry count from the cfg table into oSistemaCFG,
    ''' which must already exist (pInicializarAplicacion creates it).
    ''' </summary>
    Public Sub pLeerCFG(ByVal cnx As OleDbConnection)
        Dim Cmd As OleDbCommand = New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            Cmd.Connection = cnx
            ' Opens the connection only if it is closed and leaves it open for later callers.
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If
            Cmd.CommandText = "select * from cfg"
            dr = Cmd.ExecuteReader
            ' Every row overwrites the same fields, so with several rows the last one wins; an
            ' empty table leaves every field at its previous value.
            While dr.Read()
                ' Each NULL column falls back to a fixed default (timeout 2, retries 2,
                ' placeholder company name and tax id) instead of leaving the old value.
                If Not IsDBNull(dr("empresaNombre")) Then
                    oSistemaCFG.Empresa = dr("empresaNombre")
                Else : oSistemaCFG.Empresa = "Mi Empresa"
                End If
                If Not IsDBNull(dr("empresaCUIT")) Then
                    oSistemaCFG.CUIT = dr("empresaCUIT")
                Else : oSistemaCFG.CUIT = "Mi CUIT"
                End If
                If Not IsDBNull(dr("timeout")) Then
                    ' The column value is assigned with implicit conversion, so a value that
                    ' cannot convert throws into the Catch below and leaves the remaining fields
                    ' unread.
                    oSistemaCFG.TimeOut = dr("timeout")
                Else : oSistemaCFG.TimeOut = 2
                End If
                If Not IsDBNull(dr("reintentos")) Then
                    oSistemaCFG.Reintentos = dr("reintentos")
                Else : oSistemaCFG.Reintentos = 2
                End If

            End While
            dr.Close()
        Catch ex As Exception
            ' Any failure only shows a message with the SQL text; the method then returns
            ' normally, keeping whatever fields were set before the error.
            MessageBox.Show("Error leyendo CFG. Error: " & ex.Message & ". CMD: " & Cmd.CommandText, "Lectura de cofiguracion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Creates every shared object from scratch and then reads database settings from info.cfg;
    ''' calling it again discards the state held by the previous instances.
    ''' </summary>
    Public Sub pInicializarAplicacion()
        oCNX = New OleDbConnection
        oSistemaCFG = New sistemaCFG
        oSistemaCFG.CambioAgr = False
        oSistemaCFG.CambioCFG = False
        oComunicacionCFG = New comunicacionCFG
        oComunicacionCFG.Cambio = False
        oRegistrador = New cRegistrador
        oUsuarioLogueado = New cUsuario
        oUsuario = New cUsuario
        oTouch = New cTouch
        oSereno = New cSereno
        oRecorrido = New cRecorrido
        oRonda = New cRonda
        ' Runs before info.cfg is read, so any value it sets for the database fields is replaced
        ' by the matching keys in the file.
        oSistemaCFG.inicializar()

        oUsuarioLogueado.id = -3


        ' The file sits in the executable's folder, not in a per-user folder.
        Dim NombreArchivo As String = My.Application.Info.DirectoryPath & "\info.cfg"
        Dim Escribir As StreamWriter
        Dim File As StreamReader
        Dim linea, campo(0) As String
        Dim busca As String
        ' A missing file is written with Access as the type, rugby.mdb in the application folder
        ' as an absolute path, empty server and credentials, and maintenance on; it is then read
        ' back like any other file.
        If Not System.IO.File.Exists(NombreArchivo) Then
            Escribir = New StreamWriter(NombreArchivo)
            Escribir.WriteLine("tipoBD=Access")
            Escribir.WriteLine("BaseDatos=" & My.Application.Info.DirectoryPath & "\rugby.mdb")
            Escribir.WriteLine("ServidorBD=")
            Escribir.WriteLine("usuarioBD=")
            Escribir.WriteLine("claveBD=")
            Escribir.WriteLine("nombreBD=")
            Escribir.WriteLine("MantenimientoBD=S")
            Escribir.Close()
        End If
        ' Reads key=value lines one by one with no Try block, so read errors propagate to the
        ' caller.
        File = New StreamReader(NombreArchivo)
        While Not File.EndOfStream
            linea = File.ReadLine()
            ' Only the first "=" separates key and value, so for "claveBD=ab=c" the stored
            ' password is "ab=c".
            campo = Split(linea, "=", 2)
            busca = campo(0)
            ' Keys match case-sensitively, except that user and password also accept a capitalised
            ' first letter; unknown keys are ignored and a repeated key overrides the earlier one.
            Select Case busca
                Case "tipoBD"
                    ' A line without "=" yields a one-element array, so if its whole text equals a
                    ' known key, campo(1) throws IndexOutOfRangeException.
                    oSistemaCFG.tipoBD = campo(1)
                Case "BaseDatos"
                    oSistemaCFG.DirBaseDatos = campo(1)
                Case "ServidorBD"
                    oSistemaCFG.servidorBD = campo(1)
                Case "UsuarioBD", "usuarioBD"
                    oSistemaCFG.usuarioBD = campo(1)
                Case "ClaveBD", "claveBD"
                    oSistemaCFG.claveBD = campo(1)
                Case "nombreBD"
                    oSistemaCFG.nombreBD = campo(1)
                Case "MantenimientoBD"
                    ' Only an exact uppercase "S" turns compaction on; "s", "SI" or an empty value
                    ' turn it off.
                    If campo(1) = "S" Then
                        oSistemaCFG.CompactarBase = True
                    Else : oSistemaCFG.CompactarBase = False
                    End If
            End Select
        End While

        File.Close()
    End Sub
#Region "CARGA_COMBO"
    ''' <summary>
    ''' Runs sComando on oCNX and rebuilds the list with ID, name and document columns; the query
    ''' must return the columns Idsereno, ser_apynom and ser_documento.
    ''' </summary>
    Public Sub pCargarSerenos(ByVal sComando As String, ByRef lvPersonas As ListView)
        Dim cnxCmd As OleDbCommand = New OleDbCommand(sComando, oCNX)
        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            ' Columns and items are removed first, so each call replaces the list's earlier
            ' content and layout.
            lvPersonas.Columns.Clear()
            lvPersonas.Clear()
            lvPersonas.Columns.Add("ID", 40, HorizontalAlignment.Left)
            lvPersonas.Columns.Add("Sereno", 250, HorizontalAlignment.Left)
            lvPersonas.Columns.Add("Documento", 90, HorizontalAlignment.Left)

            Dim dr As OleDbDataReader = cnxCmd.ExecuteReader
            Dim i As Integer = 0
            While dr.Read()
                Dim lvItem As ListViewItem = New ListViewItem
                ' A NULL id cannot be assigned to Text and raises InvalidCastException, which is
                ' not an OleDbException and so is not caught below.
                lvItem.Text = dr("Idsereno")
                ' NULL name or document becomes an empty subitem, so every row keeps three cells
                ' aligned with the three columns.
                If Not IsDBNull(dr("ser_apynom")) Then
                    lvItem.SubItems.Add(dr("ser_apynom"))
                Else
                    lvItem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("ser_documento")) Then
                    lvItem.SubItems.Add(dr("ser_documento"))
                Else
                    lvItem.SubItems.Add("")
                End If

                ' i counts rows from 0, so shading depends on a row's position in the result set;
                ' rows for which fEsImpar(i) is true get light gray on the item and both subitems.
                If fEsImpar(i) Then
                    lvItem.BackColor = Color.LightGray
                    lvItem.SubItems(1).BackColor = Color.LightGray
                    lvItem.SubItems(2).BackColor = Color.LightGray

                End If

                lvPersonas.Items.Add(lvItem)
                i = i + 1
            End While
            dr.Close()
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Error " & ex.Message & ". CMD: " & cnxCmd.CommandText, "Rutina pCargarSerenos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as pCargarSerenos with two columns, but rows get no alternate shading; the
    ''' query must return idRecorrido and rec_descripcion.
    ''' </summary>
    Public Sub pCargarRecorridos(ByVal sComando As String, ByRef lvRecorridos As ListView)
        Dim cnxCmd As OleDbCommand = New OleDbCommand(sComando, oCNX)
        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            lvRecorridos.Columns.Clear()
            lvRecorridos.Clear()
            lvRecorridos.Columns.Add("ID", 40, HorizontalAlignment.Left)
            lvRecorridos.Columns.Add("Descripcion", 340, HorizontalAlignment.Left)

            Dim dr As OleDbDataReader = cnxCmd.ExecuteReader
            Dim i As Integer = 0
            While dr.Read()
                Dim lvItem As ListViewItem = New ListViewItem
                lvItem.Text = dr("idRecorrido")
                If Not IsDBNull(dr("rec_descripcion")) Then
                    lvItem.SubItems.Add(dr("rec_descripcion"))
                Else
                    lvItem.SubItems.Add("")
                End If

                lvRecorridos.Items.Add(lvItem)
                i = i + 1
            End While
            dr.Close()
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Error " & ex.Message & ". CMD: " & cnxCmd.CommandText, "Rutina pCargarRecorridos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern with six columns: the id, then ron_descripcion, ron_dias, ron_comienzo,
    ''' ron_frecuencia and ron_veces, each NULL shown as an empty cell; values appear exactly as the
    ''' database returns them, with no formatting.
    ''' </summary>
    Public Sub pCargarRondas(ByVal sComando As String, ByRef lvRondas As ListView)
        Dim cnxCmd As OleDbCommand = New OleDbCommand(sComando, oCNX)
        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            lvRondas.Columns.Clear()
            lvRondas.Clear()
            lvRondas.Columns.Add("ID", 40, HorizontalAlignment.Left)
            lvRondas.Columns.Add("Descripcion", 170, HorizontalAlignment.Left)
            lvRondas.Columns.Add("Dias", 70, HorizontalAlignment.Left)
            lvRondas.Columns.Add("Comienzo", 50, HorizontalAlignment.Left)
            lvRondas.Columns.Add("Frecuencia", 50, HorizontalAlignment.Left)
            lvRondas.Columns.Add("Veces", 50, HorizontalAlignment.Left)

            Dim dr As OleDbDataReader = cnxCmd.ExecuteReader
            Dim i As Integer = 0
            While dr.Read()
                Dim lvItem As ListViewItem = New ListViewItem
                lvItem.Text = dr("idRonda")
                If Not IsDBNull(dr("ron_descripcion")) Then
                    lvItem.SubItems.Add(dr("ron_descripcion"))
                Else
                    lvItem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("ron_dias")) Then
                    lvItem.SubItems.Add(dr("ron_dias"))
                Else
                    lvItem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("ron_comienzo")) Then
                    lvItem.SubItems.Add(dr("ron_comienzo"))
                Else
                    lvItem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("ron_frecuencia")) Then
                    lvItem.SubItems.Add(dr("ron_frecuencia"))
                Else
                    lvItem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("ron_veces")) Then
                    lvItem.SubItems.Add(dr("ron_veces"))
                Else
                    lvItem.SubItems.Add("")
                End If

                lvRondas.Items.Add(lvItem)
                i = i + 1
            End While
            dr.Close()
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Error " & ex.Message & ". CMD: " & cnxCmd.CommandText, "Rutina pCargarRondass", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a ComboBox from the descripcion column of sSeleccion; the oCNX parameter hides the
    ''' module-level connection inside this method, so the caller picks which connection is used.
    ''' </summary>
    Public Sub pCargarCombo(ByVal sSeleccion As String, ByVal oCombo As ComboBox, ByVal oCNX As OleDbConnection)
        Dim cnxCmd As OleDbCommand = New OleDbCommand
        ' Items are cleared before the query runs, so a failed query leaves the combo empty rather
        ' than holding stale entries.
        oCombo.Items.Clear()
        cnxCmd.CommandText = sSeleccion
        cnxCmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            Dim dr As OleDbDataReader = cnxCmd.ExecuteReader
            While dr.Read()
                ' Values are added as returned, so a NULL descripcion becomes a DBNull item that
                ' displays as an empty entry.
                oCombo.Items.Add(dr("descripcion"))
            End While
            dr.Close()
        Catch ex As Exception
            ' Every exception type is caught; the message names the combo and the query to help
            ' locate the failing call.
            MessageBox.Show("Error: " & ex.Message & ". cb: " & oCombo.Name & ". Query: " & sSeleccion, "Rutina pCargarCombo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ToolStripComboBox version of pCargarCombo with the same clear-then-fill behaviour and
    ''' descripcion column; errors show only the message and the SQL text, without a dialog title.
    ''' </summary>
    Public Sub pCargarComboTS(ByVal sSeleccion As String, ByVal oCombo As ToolStripComboBox, ByVal oCNX As OleDbConnection)
        Dim cnxCmd As OleDbCommand = New OleDbCommand()
        oCombo.Items.Clear()
        Try
            cnxCmd.CommandText = sSeleccion
            cnxCmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            Dim dr As OleDbDataReader = cnxCmd.ExecuteReader
            While dr.Read()
                oCombo.Items.Add(dr("descripcion"))
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & " cmd: " & cnxCmd.CommandText)
        End Try
    End Sub

#End Region

End Module
