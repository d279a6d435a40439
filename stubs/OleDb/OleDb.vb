' Replacement for the System.Data.OleDb classes that the program uses. The OLE DB providers the
' code is written for (Jet, SQL Server's, PostgreSQL's) are Windows DLLs and Mono has no OLE DB,
' so this one hands on to Npgsql when the connection string names the PostgreSQL provider and
' refuses any other provider. It keeps what the code relies on from OLE DB: "?" parameters bound
' by position, text values typed by the server as their column needs, several readers open at
' once on one connection, columns found by name in any case and ExecuteNonQuery's row count.
' It is compiled into the program itself, so its names take the place of Mono's.
Imports System.Data.Common
Imports System.Text
Imports Npgsql
Imports NpgsqlTypes

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits DbException
        Public Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        Private oPG As NpgsqlConnection
        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If oPG Is Nothing Then Return ConnectionState.Closed
                Return oPG.State
            End Get
        End Property

        Friend ReadOnly Property Npgsql As NpgsqlConnection
            Get
                If State <> ConnectionState.Open Then Throw New OleDbException("La conexion no esta abierta.")
                Return oPG
            End Get
        End Property

        ''' <summary>
        ''' Only a Provider naming PostgreSQL is accepted, and only Data Source, Location, User ID
        ''' and Password are read, as host, database, user and password; System.Data.OleDb instead
        ''' hands the whole string to whichever installed provider it names.
        ''' </summary>
        Public Sub Open()
            Dim oValores As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each sParte As String In ConnectionString.Split(";"c)
                Dim iIgual As Integer = sParte.IndexOf("="c)
                If iIgual > 0 Then oValores(sParte.Substring(0, iIgual).Trim()) = sParte.Substring(iIgual + 1).Trim()
            Next
            Dim sProveedor As String = ""
            oValores.TryGetValue("Provider", sProveedor)
            If sProveedor Is Nothing OrElse sProveedor.IndexOf("PostgreSQL", StringComparison.OrdinalIgnoreCase) < 0 Then
                Throw New OleDbException("El proveedor OLE DB '" & sProveedor & "' no esta disponible en este equipo; solo PostgreSQL.")
            End If
            Dim oCadena As New NpgsqlConnectionStringBuilder()
            Dim sValor As String = Nothing
            If oValores.TryGetValue("Data Source", sValor) Then oCadena.Host = sValor
            If oValores.TryGetValue("Location", sValor) Then oCadena.Database = sValor
            If oValores.TryGetValue("User ID", sValor) Then oCadena.Username = sValor
            If oValores.TryGetValue("Password", sValor) Then oCadena.Password = sValor
            Try
                oPG = New NpgsqlConnection(oCadena.ConnectionString)
                oPG.Open()
            Catch ex As Exception
                oPG = Nothing
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Close()
            If oPG IsNot Nothing Then oPG.Close()
            oPG = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)
        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim oParametro As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(oParametro)
            Return oParametro
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub
        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>Numbers each "?" outside quotes as $1, $2 ... and binds the values in order, as text the server types.</summary>
        Private Function Preparar() As NpgsqlCommand
            Dim sSQL As New StringBuilder
            Dim cComilla As Char = Nothing
            Dim iNumero As Integer = 0
            For Each c As Char In CommandText
                If cComilla <> Nothing Then
                    If c = cComilla Then cComilla = Nothing
                ElseIf c = "'"c Or c = """"c Then
                    cComilla = c
                ElseIf c = "?"c Then
                    iNumero += 1
                    sSQL.Append("$" & iNumero)
                    Continue For
                End If
                sSQL.Append(c)
            Next
            Dim oComando As New NpgsqlCommand(sSQL.ToString(), Connection.Npgsql)
            For Each oParametro As OleDbParameter In Parameters
                Dim oValor As Object = DBNull.Value
                ' Each value goes as its CStr text with an unknown type for the server to infer
                ' from where it is used, unlike System.Data.OleDb, which sends each value typed by
                ' its .NET type.
                If oParametro.Value IsNot Nothing AndAlso Not IsDBNull(oParametro.Value) Then oValor = CStr(oParametro.Value)
                oComando.Parameters.Add(New NpgsqlParameter With {.Value = oValor, .NpgsqlDbType = NpgsqlDbType.Unknown})
            Next
            Return oComando
        End Function

        Public Function ExecuteNonQuery() As Integer
            Try
                Using oComando As NpgsqlCommand = Preparar()
                    Return oComando.ExecuteNonQuery()
                End Using
            Catch ex As NpgsqlException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Try
                Using oComando As NpgsqlCommand = Preparar()
                    ' All rows are copied before this returns and the Npgsql reader is closed at
                    ' once, whereas an OleDb reader streams its rows and holds the connection
                    ' until it is closed.
                    Using oLector As NpgsqlDataReader = oComando.ExecuteReader()
                        Return New OleDbDataReader(oLector)
                    End Using
                End Using
            Catch ex As NpgsqlException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Holds the rows of its query, read at once, so other commands can run while it is open.</summary>
    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly asNombres As New List(Of String)
        Private ReadOnly aFilas As New List(Of Object())
        Private iFila As Integer = -1

        Friend Sub New(oLector As NpgsqlDataReader)
            For i As Integer = 0 To oLector.FieldCount - 1
                asNombres.Add(oLector.GetName(i))
            Next
            While oLector.Read()
                Dim aValores(oLector.FieldCount - 1) As Object
                oLector.GetValues(aValores)
                aFilas.Add(aValores)
            End While
        End Sub

        Public Function Read() As Boolean
            iFila += 1
            Return iFila < aFilas.Count
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Dim iColumna As Integer = asNombres.IndexOf(name)
                If iColumna < 0 Then iColumna = asNombres.FindIndex(Function(s) String.Equals(s, name, StringComparison.OrdinalIgnoreCase))
                If iColumna < 0 Then Throw New IndexOutOfRangeException(name)
                ' Before the first Read or after the last, this fails with
                ' ArgumentOutOfRangeException from the list, where an OleDb reader throws
                ' InvalidOperationException.
                Return aFilas(iFila)(iColumna)
            End Get
        End Property

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return aFilas(iFila)(ordinal)
            End Get
        End Property

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
