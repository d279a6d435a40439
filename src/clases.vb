''' <summary>
''' Plain data holders for an attendance and access-control program: settings, people with their
''' fingerprints, recording devices, groups, justifications, holidays, categories, novelties, work
''' schedules with their per-day rows, punches, audit entries, access schedules, access points,
''' report filters, notifications and access profiles. None of these classes holds logic beyond
''' resetting its own fields. Many carry an Operacion field and a Cambio flag, and the closing
''' Operacion enum gives 0, 1 and 2 as no operation, insert and modify. Where an Inicializar method
''' exists, it marks unset ids with -1 and unset times with -9999, and sets yes/no flags as "S"/"N"
''' strings. The classes have no constructors, so fields keep their type defaults until Inicializar
''' runs.
''' </summary>
Public Class cAsistenciaCFG
    Public ExtensionBusqueda As Integer
    Public DigitosLegajo As Integer
    Public Nocturnas As Boolean
    Public NocturnasDiscriminar As Boolean
    Public NocturnasDesde As Integer
    Public NocturnasHasta As Integer
    Public SabadoInglesConcepto As Long
    Public SabadoInglesInicio As Integer
    Public ProcesoAutomatico As Boolean
    Public ProcesoAutomaticoDesde As Integer
    Public ProcesoAutomaticoHasta As Integer
    Public ProcesoAutomaticoFrecuenciaTipo As String
    Public ProcesoAutomaticoFrecuenciaCantidad As Integer
    Public ProcesoAutomaticoHoraEjecucion As String
    Public ProcesoEnEjecucion As Boolean
    Public ExtrasMaximo As Integer
    Public ExtrasMinimo As Integer
    Public Cambio As Boolean
    Public ArchivoSSJJ As String
    Public LeerRelojAlProcesar As String
    Public CualquierEventoZK As Boolean
    Public HorasFijas As Integer
End Class
Public Class persona
    Public IDPersona As Long
    Public Legajo As String
    Public Apellido As String
    Public Nombre As String
    Public NombreCorto As String
    Public IDEnroll As Long
    Public Tarjeta As Long
    Public Agrupacion1 As Long
    Public Agrupacion2 As Long
    Public Agrupacion3 As Long
    Public Horario As Long
    Public Categoria As Long
    Public FechaAlta As String
    Public FechaBaja As String
    Public Extras As String
    Public PrimeraUltima As String
    Public InicioRotacion As String
    Public SabadoIngles As String
    Public Operacion As Integer
    Public PrivilegioReloj As Integer
    Public ClaveReloj As String
    ''' <summary>
    ''' Inicializar does not create this list, so it stays Nothing until some caller assigns one,
    ''' and calling Add on it before that throws a NullReferenceException.
    ''' </summary>
    Public Huellas As List(Of cHuella)
    Public idPerfil As Long
    Public TipoPersona As Integer
    Public Destino As Long
    Public EmpresaVisita As String
    Public Cambio As Boolean
    Public CambioFoto As Boolean
    Public VencimientoTarjeta As String
    Public VencimientoVarios As String
    Public Direccion As String
    Public telefono As String
    Public FechaNacimiento As String
    Public HorasFijas As Integer
    Public Mail As String

    Public pinPerDrive As Integer
    Public sFaceTmp As String
    Public iFaceLen As Integer
    ''' <summary>
    ''' Resets a person to an unsaved state: every id and grouping becomes -1, and text fields
    ''' become empty. Extras, PrimeraUltima and SabadoIngles become "N", and Operacion becomes 0,
    ''' the enum's Sin_Operacion. InicioRotacion, ClaveReloj, Huellas and HorasFijas are not
    ''' touched, so on a reused instance they keep their previous values.
    ''' </summary>
    Public Sub Inicializar()
        IDPersona = -1
        Legajo = ""
        Apellido = ""
        Nombre = ""
        NombreCorto = ""
        IDEnroll = -1
        Tarjeta = 0
        Agrupacion1 = -1
        Agrupacion2 = -1
        Agrupacion3 = -1
        Horario = -1
        ' Unlike the other references, the category defaults to 1 rather than the -1 "none"
        ' marker, so a fresh person already points at a category.
        Categoria = 1
        FechaAlta = ""
        FechaBaja = ""
        Extras = "N"
        PrimeraUltima = "N"
        SabadoIngles = "N"
        idPerfil = -1
        Operacion = 0
        Cambio = False
        CambioFoto = False
        Destino = -1
        EmpresaVisita = ""
        TipoPersona = 0
        PrivilegioReloj = 0
        VencimientoTarjeta = ""
        VencimientoVarios = ""
        Direccion = ""
        telefono = ""
        FechaNacimiento = ""
        Mail = ""

        pinPerDrive = -1
        sFaceTmp = ""
        iFaceLen = -1
    End Sub
End Class
''' <summary>
''' One fingerprint entry of a persona, collected in persona.Huellas. There is no Inicializar, so
''' Dedo and Tamano start at 0 and Tmp at Nothing.
''' </summary>
Public Class cHuella
    Public Dedo As Integer
    Public Tmp As String
    Public Tamano As Integer
End Class
Public Class cRegistrador
    Public IDRegistrador As Long
    Public Descripcion As String
    Public Serie As String
    Public Velocidad As String
    Public Numero As String
    Public modelo As String
    Public Operacion As Integer
    Public Archivo As String
    Public Cambio As Boolean
    ''' <summary>
    ''' Gives a new device a serial port name and a speed of 115200. Numero is not set here and
    ''' stays Nothing.
    ''' </summary>
    Sub Inicializar()
        IDRegistrador = -1
        Descripcion = ""
        Serie = "COM5"
        ' Velocidad and modelo are String fields, so the numeric literals are converted and stored
        ' as the text "115200" and "2".
        Velocidad = 115200
        modelo = 2
        Operacion = 0
        Archivo = ""
        Cambio = False
    End Sub
End Class
Public Class cTouch
    Public idTouch As Long
    Public Descripcion As String
    Public touch As String
    Public Cambio As Boolean
    Public Operacion As Integer
End Class
Public Class cGrupo
    Public IDGrupo As Long
    Public Codigo As String
    Public Descripcion As String
    Public Operacion As Integer
    Public cambio As Boolean
End Class
Public Class cJustificacion
    Public IDJustificacion As Long
    Public Codigo As String
    Public Descripcion As String
    Public ExpoHoras As String
    Public ExpoVeces As String
    Public PagaHoras As String
    Public Premio As Integer
    Public Operacion As Integer
    Public Cambio As Boolean
    ''' <summary>
    ''' Cambio is not reset here. A fresh instance has it False by default, but a reused one keeps
    ''' its old value.
    ''' </summary>
    Public Sub Inicializar()
        IDJustificacion = -1
        Codigo = ""
        Descripcion = ""
        ExpoHoras = ""
        ExpoVeces = ""
        PagaHoras = ""
        Operacion = 0
        Premio = 0
    End Sub
End Class
Public Class cFeriado
    Public IDFeriado As Long
    Public Fecha As String
    Public FechaStr As String
    Public Descripcion As String
    Public PagaHsNormales As String
    Public PagaHsFeriado As String
    Public Operacion As Integer
    Public Cambio As Boolean

    Public CruzaDia As String
    Public hFeriado As Integer
    Public hFeriadoNocturnas As Integer
    Public hComienzo As Integer
    Public hFin As Integer

    ''' <summary>
    ''' Defaults a new holiday to today, with normal hours not paid ("N") and holiday hours paid
    ''' ("S"), and with the crosses-day flag on. All hour fields start at 0.
    ''' </summary>
    Sub Inicializar()
        IDFeriado = -1
        Fecha = Format(Now, "dd/MM/yyyy")
        ' FechaStr holds the same day as Fecha, but in yyyyMMdd, a layout whose text order matches
        ' date order. Fecha keeps the dd/MM/yyyy form for display.
        FechaStr = Format(Now, "yyyyMMdd")
        Descripcion = ""
        PagaHsNormales = "N"
        PagaHsFeriado = "S"
        Operacion = 0
        Cambio = False

        CruzaDia = "S"
        hFeriado = 0
        hFeriadoNocturnas = 0
        hComienzo = 0
        hFin = 0

    End Sub
End Class
Public Class cCategoria
    Public IDCategoria As Long
    Public Descripcion As String
    Public ControlAusencia As String
    Public ControlTarde As String
    Public ControlAnticipado As String
    Public ControlPSP As String
    Public ControlPausa As String
    Public ControlPausaHorario As String
    Public ControlFeriado As String
    Public ControlFranco As String
    Public Operacion As Integer
    Public Cambio As Boolean
End Class
Public Class cNovedad
    Public IDNovedad As Long
    Public Descripcion As String
    Public Tipo As String
    Public Desde As String
    Public DesdeStr As String
    Public Hasta As String
    Public HastaStr As String
    Public Afecta As String
    Public Horario As Long
    Public Justificacion As Long
    Public Anormalidad As Integer
    Public FeriadoPagaNormales As String
    Public FeriadoPagaExtras As String
    Public FeriadoCruzaDia As String
    Public Operacion As Integer
    Public Cambio As Boolean
    Public LegajosAnteriores As String
End Class
Public Class cHorario
    Public idHorario As Long
    Public Codigo As String
    Public Descripcion As String
    Public Calculo As String
    Public Tipo As String
    Public TolE1 As Integer
    Public TolE2 As Integer
    Public TolS1 As Integer
    Public TolS2 As Integer
    Public PausaDdescontar As String
    Public PausaPagaExtras As String
    Public Jornadas As List(Of cJornada)
    Public Operacion As Integer
    Public Cambio As Boolean
End Class
Public Class cJornada
    Public ID As Integer
    Public IDHorario As Integer
    Public DiasStr As String
    Public DiaNum As Integer
    Public E1 As Integer
    Public E2 As Integer
    Public S1 As Integer
    Public S2 As Integer
    Public ExE As Integer
    Public ExS As Integer
    Public Ext1 As Integer
    Public Ext2 As Integer
    Public Ext3 As Integer
    Public Concepto1 As Integer
    Public Concepto2 As Integer
    Public Concepto3 As Integer
    Public Cantidad1 As Integer
    Public Cantidad2 As Integer
    Public Cantidad3 As Integer
    Public EntradaTope As String
    Public PausaE As Integer
    Public PausaS As Integer
    Public PausaTiempo As Integer
    Public CambioDia As Integer
    Public Operacion As Integer
    Public Cambio As Boolean

    ''' <summary>
    ''' Sets both ids to -1 and then clears the day's values the same way LimpiarValores does.
    ''' CambioDia and Cambio are set in neither method, so they keep their default or previous
    ''' values.
    ''' </summary>
    Sub Inicializar()
        ID = -1
        IDHorario = -1
        DiasStr = ""
        DiaNum = 0
        ' -9999 is the "no time" marker for every entry, exit, extra and pause time. Ext and
        ' Concepto slots use -1 instead, and Cantidad slots use 0.
        E1 = -9999
        E2 = -9999
        S1 = -9999
        S2 = -9999
        ExE = -9999
        ExS = -9999
        Ext1 = -1
        Ext2 = -1
        Ext3 = -1
        Concepto1 = -1
        Concepto2 = -1
        Concepto3 = -1
        Cantidad1 = 0
        Cantidad2 = 0
        Cantidad3 = 0
        ' EntradaTope is a String, so it receives the text "-9999", while the other times hold the
        ' integer -9999.
        EntradaTope = -9999
        PausaE = -9999
        PausaS = -9999
        PausaTiempo = 0
        Operacion = 0
    End Sub

    ''' <summary>
    ''' Clears only the schedule values of the day. ID, IDHorario and Operacion are kept, so the row
    ''' stays linked to its schedule and keeps its pending operation while it is refilled.
    ''' </summary>
    Sub LimpiarValores()
        DiasStr = ""
        DiaNum = 0
        E1 = -9999
        E2 = -9999
        S1 = -9999
        S2 = -9999
        ExE = -9999
        ExS = -9999
        Ext1 = -1
        Ext2 = -1
        Ext3 = -1
        Concepto1 = -1
        Concepto2 = -1
        Concepto3 = -1
        Cantidad1 = 0
        Cantidad2 = 0
        Cantidad3 = 0
        EntradaTope = -9999
        PausaE = -9999
        PausaS = -9999
        PausaTiempo = 0
    End Sub
End Class
Public Class cFichada
    Public id As Long
    Public Fecha As String
    Public Hora As Integer
    Public Numero As String
    Public Registrador As String
    Public Evento As String
    Public Estado As String
    Public idPersona As Long
    Public idReloj As Long
    Public idVisitado As Long
    Public idResultado As Long

    Public FechaSTR As String
    Public HoraSTR As String

    ''' <summary>
    ''' Prepares an empty punch with no time (-9999), no linked person, device, visited person or
    ''' result (-1), and Estado "N". FechaSTR and HoraSTR are not set and stay Nothing.
    ''' </summary>
    Public Sub Inicializar()
        id = -1
        Fecha = ""
        Hora = -9999
        Numero = ""
        Registrador = ""
        Evento = ""
        Estado = "N"
        idPersona = -1
        idReloj = -1
        idVisitado = -1
        idResultado = -1

    End Sub

End Class

Public Class cAuditoria
    Public Usuario As Long
    Public Fecha As Date
    Public Funcion As String
    Public Antes As String
    Public Despues As String
    Public Operacion As String
End Class

Public Class cLlaveProteccion
    Public Serie As String
    Public AsisXXI As Boolean
    Public F22net As Boolean
    Public ChekinXXI As Boolean
    Public Fecha As String
    Public Modulo As Integer
    Public Legajos As Integer
    Public sProducto As String
End Class

Public Class cHorarioAccesos
    Public idHorario As Long
    Public Codigo As String
    Public Descripcion As String
    Public HoraDesde As Long
    Public HoraHasta As Long
    Public Lunes As Boolean
    Public Martes As Boolean
    Public Miercoles As Boolean
    Public Jueves As Boolean
    Public Viernes As Boolean
    Public Sabado As Boolean
    Public Domingo As Boolean
    Public Operacion As String
    Public Cambio As Boolean
End Class

Public Class cAcceso
    Public idAcceso As Long
    Public Descripcion As String
    Public Codigo As String
    Public ListaRegistradores As List(Of cRegistrador)

    Public Operacion As String
    Public Cambio As Boolean

    ''' <summary>
    ''' Creates an empty device list, so registrars can be added right after this call without a
    ''' null check. Operacion is a String here, so the 0 is stored as the text "0".
    ''' </summary>
    Sub Inicializar()
        idAcceso = -1
        Descripcion = ""
        Codigo = ""
        Operacion = 0
        Cambio = False
        ListaRegistradores = New List(Of cRegistrador)
    End Sub
End Class

Public Class cFiltroReporte
    Public TipoReporte As String
    Public Desde As String
    Public Hasta As String
    Public Agrupacion1 As Long
    Public Agrupacion2 As Long
    Public Agrupacion3 As Long
    Public Persona As Long
    Public Categoria As Long
    Public AgrupadoPor As String
    Public Orden As String
    Public TotalParcial As Boolean
    Public FaltaJustificar As String
    Public ExpoArchivo As Boolean
    Public ExpoPantalla As Boolean
    Public ArchivoExpo As String
    Public FormatoExpo As String
    Public TipoExpo As String
    Public AgruparExpo As Boolean
    Public SaltoPagina As Boolean
    Public HojaLetter As Boolean
    Public FormatoSimple As Boolean
    Public FormatoAsisPro As Boolean
    Public TipoPersona As String
    Public TipoEvento As String
    Public Visitado As Long
    Public EmpresaVisita As String
    Public Registrador As Long
    Public FormatoHoras As String
    Public FichaInfNoc As Boolean
    Public FichaInfPausas As Boolean
    Public ResHoInfReducido As Boolean
    Public listaJustificaciones As List(Of cJustificacion)
    Public Justificacion As Long
    ''' <summary>
    ''' Sets the report defaults: both dates become today, every filter id becomes -1 (no filter),
    ''' output goes to both file and screen, and times are shown as "HH:mm". ArchivoExpo,
    ''' AgruparExpo and Justificacion are not set here, so they keep their type defaults or previous
    ''' values.
    ''' </summary>
    Sub Inicializar()
        TipoReporte = "Entradas y Salidas"
        ' Builds yyyyMMdd by slicing the text form of Now. This expects that text to start
        ' dd/MM/yyyy: characters 7-10 give the year, 4-5 the month and 1-2 the day, so "dd/MM/yyyy
        ' hh:mm:ss" becomes yyyy & MM & dd.
        Desde = Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2)
        Hasta = Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2)
        Agrupacion1 = -1
        Agrupacion2 = -1
        Agrupacion3 = -1
        Persona = -1
        Categoria = -1
        Orden = "Apellido, nombre"
        AgrupadoPor = "Fecha"
        TotalParcial = False
        FaltaJustificar = "T"
        ExpoArchivo = True
        ExpoPantalla = True
        FormatoExpo = "AsisXXI"
        TipoExpo = "Periodo"
        SaltoPagina = False
        HojaLetter = False
        FormatoSimple = False
        FormatoAsisPro = False
        ' TipoPersona is a String in this class, so the 0 is stored as the text "0". In persona,
        ' the field of the same name is an Integer.
        TipoPersona = 0
        TipoEvento = "100"
        Visitado = -1
        EmpresaVisita = ""
        Registrador = -1
        FormatoHoras = "HH:mm"
        FichaInfNoc = False
        FichaInfPausas = False
        ResHoInfReducido = False
        ' A new empty list is created on each call, so any justifications selected earlier are
        ' dropped.
        listaJustificaciones = New List(Of cJustificacion)

    End Sub
End Class

Public Class cNotificacion
    Public idNotificacion As Long
    Public Activa As Boolean
    Public Descripcion As String
    Public Codigo As String
    Public AvisoMail As Boolean
    Public AvisoPantalla As Boolean
    Public Rtte As String
    Public Dtno As String
    Public Persona As Long
    Public Evento As Integer
    Public Registrador As Long
    Public Operacion As String
    Public Cambio As Boolean

    ''' <summary>
    ''' Clears the notification to no target person, event or device (-1), with both mail and screen
    ''' notices off and empty sender and recipient texts. Activa is not set and keeps its current
    ''' value.
    ''' </summary>
    Sub Inicializar()
        idNotificacion = -1
        Descripcion = ""
        Codigo = ""
        AvisoMail = False
        AvisoPantalla = False
        Persona = -1
        Evento = -1
        Registrador = -1
        Operacion = 0
        Cambio = False
        Rtte = ""
        Dtno = ""
    End Sub
End Class

Public Class cPerfilAccesoDetalle
    Public IdReloj As Long
    Public IdHorario1 As Long
    Public Idhorario2 As Long

    ''' <summary>
    ''' -1 marks a detail row with no device and no schedules assigned yet.
    ''' </summary>
    Public Sub Inicializar()
        IdReloj = -1
        IdHorario1 = -1
        Idhorario2 = -1
    End Sub
End Class
Public Class cPerfilAcceso
    Public idPerfil As Long
    Public Descripcion As String
    Public ListaDetalle As List(Of cPerfilAccesoDetalle)
    Public Cambio As Boolean
    Public Operacion As String

    ''' <summary>
    ''' Gives the profile a fresh, empty list of detail rows, one cPerfilAccesoDetalle per device,
    ''' and marks it unchanged.
    ''' </summary>
    Sub Inicializar()
        idPerfil = -1
        Descripcion = ""
        ListaDetalle = New List(Of cPerfilAccesoDetalle)
        Cambio = False
        Operacion = 0
    End Sub
End Class

''' <summary>
''' The numeric values 0, 1 and 2 are what the Operacion fields hold. The Inicializar methods write
''' 0, which matches Sin_Operacion.
''' </summary>
Public Enum Operacion
    Sin_Operacion = 0
    Inserta = 1
    Modifica = 2
End Enum
