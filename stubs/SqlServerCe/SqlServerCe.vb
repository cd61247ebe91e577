' Stand-in for SQL Server Compact's System.Data.SqlServerCe, which is not served on this machine.
' Only the members the program calls, handing on to SQLite through Mono.Data.Sqlite; values are
' converted the way SQL Server Compact converts them (typed parameters, typed columns, dates).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeEngine
        Private path As String

        Public Sub New(ByVal connectionString As String)
            path = SqlCeConnection.DataSourceOf(connectionString)
        End Sub

        ''' <summary>Creates the empty database file; fails when it already exists, as SQL Server Compact does.</summary>
        Public Sub CreateDatabase()
            If IO.File.Exists(path) Then Throw New SqlCeException("The database file already exists: " & path)
            SqliteConnection.CreateFile(path)
        End Sub
    End Class

    Public Class SqlCeException
        Inherits Exception
        Public Sub New(ByVal message As String, Optional ByVal inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        Friend inner As SqliteConnection
        Friend current As SqlCeTransaction
        Private path As String

        Public Sub New(ByVal connectionString As String)
            path = DataSourceOf(connectionString)
            inner = New SqliteConnection("Data Source=" & path & ";Version=3")
        End Sub

        ''' <summary>The file named by "Data Source"; the device's backslashes become this machine's separator.</summary>
        Friend Shared Function DataSourceOf(ByVal connectionString As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso String.Compare(kv(0).Trim(), "Data Source", True) = 0 Then
                    Return kv(1).Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            Throw New ArgumentException("Data Source missing: " & connectionString)
        End Function

        Public Sub Open()
            ' SQL Server Compact opens only an existing database file.
            If Not IO.File.Exists(path) Then Throw New SqlCeException("The database file cannot be found: " & path)
            inner.Open()
        End Sub

        Public Sub Close()
            If current IsNot Nothing Then current.Rollback()
            inner.Close()
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand(Nothing, Me)
        End Function

        Public Function BeginTransaction() As SqlCeTransaction
            current = New SqlCeTransaction(Me, inner.BeginTransaction())
            Return current
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            inner.Dispose()
        End Sub
    End Class

    Public Class SqlCeTransaction
        Private connection As SqlCeConnection
        Friend inner As SqliteTransaction

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal inner As SqliteTransaction)
            Me.connection = connection
            Me.inner = inner
        End Sub

        Public Sub Commit()
            inner.Commit()
            connection.current = Nothing
        End Sub

        Public Sub Rollback()
            If connection.current Is Me Then connection.current = Nothing
            inner.Rollback()
        End Sub
    End Class

    Public Class SqlCeParameter
        Public ParameterName As String
        Public SqlDbType As SqlDbType
        Public Value As Object
        Public IsNullable As Boolean

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType)
            Me.ParameterName = parameterName
            Me.SqlDbType = dbType
        End Sub

        ''' <summary>
        ''' The value as SQL Server Compact stores it for the parameter's type (strings given for numbers are converted);
        ''' a parameter whose value was never set (Nothing) is refused, as SQL Server Compact refuses it.
        ''' </summary>
        Friend Function Converted() As Object
            If Value Is Nothing Then Throw New SqlCeException("A parameter is missing: " & ParameterName)
            If Value Is DBNull.Value Then Return DBNull.Value
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            Select Case SqlDbType
                Case SqlDbType.Int, SqlDbType.SmallInt, SqlDbType.TinyInt
                    Return Convert.ToInt32(Value, inv)
                Case SqlDbType.BigInt
                    Return Convert.ToInt64(Value, inv)
                Case SqlDbType.Float, SqlDbType.Real, SqlDbType.Decimal, SqlDbType.Money
                    ' Decimal and Money values are stored as Double here, so they can lose digits
                    ' that SQL Server Compact, which keeps them as exact decimals, would keep.
                    Return Convert.ToDouble(Value, inv)
                Case SqlDbType.Bit
                    Return If(Convert.ToBoolean(Value, inv), 1, 0)
                Case SqlDbType.DateTime
                    ' Dates given as text are read in the device's culture, as SQL Server Compact reads them.
                    Dim d As Date = If(TypeOf Value Is Date, CDate(Value), Date.Parse(CStr(Value), CultureInfo.CurrentCulture))
                    Return SqlCeCommand.DateText(d)
                Case Else
                    Return Convert.ToString(Value, inv)
            End Select
        End Function
    End Class

    Public Class SqlCeParameterCollection
        Private list As New List(Of SqlCeParameter)

        Public Function Add(ByVal parameter As SqlCeParameter) As SqlCeParameter
            list.Add(parameter)
            Return parameter
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As SqlCeParameter
            Get
                For Each p As SqlCeParameter In list
                    If String.Compare(p.ParameterName, name, True) = 0 Then Return p
                Next
                Throw New IndexOutOfRangeException("Parameter not found: " & name)
            End Get
        End Property

        Friend ReadOnly Property All() As List(Of SqlCeParameter)
            Get
                Return list
            End Get
        End Property
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Public CommandText As String
        Public Connection As SqlCeConnection
        Public Transaction As SqlCeTransaction
        Private _parameters As New SqlCeParameterCollection

        ' A date written into the SQL text in the device's culture, e.g. '12/15/2026 10:30:00'.
        Private Shared ReadOnly dateLiteral As New Regex("'(\d{1,4}[-/.]\d{1,2}[-/.]\d{1,4}[^']*)'")

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public ReadOnly Property Parameters() As SqlCeParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Friend Shared Function DateText(ByVal d As Date) As String
            ' Fractions of a second are dropped here, whereas SQL Server Compact's datetime keeps
            ' them to about three milliseconds.
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' SQL Server Compact converts a date literal compared with a DATETIME column; SQLite compares text,
        ''' so such literals are written in the form the stored dates have.
        ''' </summary>
        Private Function Prepare() As SqliteCommand
            Dim sql As String = dateLiteral.Replace(CommandText, _
                Function(m As Match)
                    Dim d As Date
                    If Date.TryParse(m.Groups(1).Value, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return "'" & DateText(d) & "'"
                    Return m.Value
                End Function)
            Dim cmd As New SqliteCommand(sql, Connection.inner)
            If Transaction IsNot Nothing Then
                cmd.Transaction = Transaction.inner
            ElseIf Connection.current IsNot Nothing Then
                cmd.Transaction = Connection.current.inner
            End If
            For Each p As SqlCeParameter In _parameters.All
                cmd.Parameters.Add(New SqliteParameter(p.ParameterName, p.Converted()))
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Try
                Return New SqlCeDataReader(Prepare().ExecuteReader())
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Function ExecuteNonQuery() As Integer
            Try
                Return Prepare().ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Function ExecuteScalar() As Object
            Using reader As SqlCeDataReader = ExecuteReader()
                If reader.Read() Then Return reader(0)
                Return Nothing
            End Using
        End Function

        ''' <summary>
        ''' Disposing does nothing here, while SQL Server Compact's command frees its resources on
        ''' Dispose; each execution builds a new SqliteCommand from CommandText and the parameters.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeDataReader
        Implements IDisposable

        Private inner As SqliteDataReader

        Friend Sub New(ByVal inner As SqliteDataReader)
            Me.inner = inner
        End Sub

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Public Sub Close()
            inner.Close()
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i As Integer = 0 To inner.FieldCount - 1
                    If String.Compare(inner.GetName(i), name, True) = 0 Then Return Item(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        ''' <summary>The column's value typed by its declared type, as SQL Server Compact returns it.</summary>
        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If inner.IsDBNull(ordinal) Then Return DBNull.Value
                Dim declared As String = If(inner.GetDataTypeName(ordinal), "").ToUpperInvariant()
                Dim inv As CultureInfo = CultureInfo.InvariantCulture
                If declared.StartsWith("DATETIME") Then Return inner.GetDateTime(ordinal)
                Dim value As Object = inner.GetValue(ordinal)
                ' SMALLINT columns come back as Int32 here, where SQL Server Compact gives Int16;
                ' TINYINT matches no test and is returned as SQLite's reader gives it, not as a
                ' Byte.
                If declared.StartsWith("INT") OrElse declared = "SMALLINT" Then Return Convert.ToInt32(value, inv)
                If declared = "BIGINT" Then Return Convert.ToInt64(value, inv)
                ' FLOAT, REAL and NUMERIC all come back as Double here, whereas SQL Server Compact
                ' returns Single for real and Decimal for numeric.
                If declared.StartsWith("FLOAT") OrElse declared.StartsWith("REAL") OrElse declared.StartsWith("NUMERIC") Then Return Convert.ToDouble(value, inv)
                If declared.StartsWith("NVARCHAR") OrElse declared.StartsWith("NCHAR") OrElse declared = "NTEXT" Then Return Convert.ToString(value, inv)
                Return value
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            inner.Close()
        End Sub
    End Class

End Namespace
