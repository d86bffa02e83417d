' Stand-in for System.Data.OleDb and the Access database engine, which can't be had here (Mono's
' System.Data.OleDb throws "OleDb is not implemented"). Compiled into the program, these types win
' over System.Data's. They hold only the members the program calls, over SQLite through
' Mono.Data.Sqlite: the file is the connection string's Data Source, created from Maelstrom.sql
' (shipped beside the program) when it is missing. Values bind to the ? placeholders in the order
' they were added.
Imports System.Globalization
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Double] = 5
        [Date] = 7
        [Boolean] = 11
        [Char] = 129
        WChar = 130
    End Enum

    Public Class OleDbParameter
        Public Property OleDbType As OleDbType = OleDbType.WChar
        Public Property Size As Integer
        Public Property Value As Object

        ' Each type is stored as its SQLite value; dates as ISO text, so that a date set from a Date
        ' or from a date string stores the same text and compares in order.
        Friend Function StoredValue() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
            Select Case OleDbType
                Case OleDbType.Date
                    Return CDate(Value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                Case OleDbType.Double
                    Return CDbl(Value)
                Case OleDbType.Integer
                    Return CInt(Value)
                Case OleDbType.Boolean
                    Return If(CBool(Value), 1, 0)
                Case Else
                    Dim text As String = CStr(Value)
                    Return If(Size > 0 AndAlso text.Length > Size, text.Substring(0, Size), text)
            End Select
        End Function
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter With {.Value = value}
            Select Case True
                Case TypeOf value Is Date : parameter.OleDbType = OleDbType.Date
                ' Long and Short map to Integer here, and Single and Decimal map to Double.
                ' System.Data.OleDb instead infers BigInt, SmallInt, Single and Decimal for these.
                Case TypeOf value Is Integer, TypeOf value Is Long, TypeOf value Is Short : parameter.OleDbType = OleDbType.Integer
                Case TypeOf value Is Double, TypeOf value Is Single, TypeOf value Is Decimal : parameter.OleDbType = OleDbType.Double
                Case TypeOf value Is Boolean : parameter.OleDbType = OleDbType.Boolean
            End Select
            Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly connectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New(connectionString As String)
            Me.connectionString = connectionString
        End Sub

        Public Sub Open()
            Dim file As String = DatabaseFile()
            ' System.Data.OleDb with the Access engine fails to open a database file that doesn't
            ' exist, rather than creating one.
            Dim isNew As Boolean = Not IO.File.Exists(file)
            Sqlite = New SqliteConnection("Data Source=" & file & ";Version=3;Journal Mode=Wal")
            Sqlite.Open()
            If isNew Then
                Dim schema As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Maelstrom.sql")
                Using command As New SqliteCommand(IO.File.ReadAllText(schema), Sqlite)
                    command.ExecuteNonQuery()
                End Using
            End If
        End Sub

        ' Data Source, with |DataDirectory| as .NET resolves it and backslashes as separators.
        Private Function DatabaseFile() As String
            Dim source As String = connectionString.Split(";"c).First(Function(part) part.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase))
            source = source.Substring(source.IndexOf("="c) + 1).Trim()
            Dim dataDirectory As String = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
            If String.IsNullOrEmpty(dataDirectory) Then dataDirectory = AppDomain.CurrentDomain.BaseDirectory
            source = source.Replace("|DataDirectory|", dataDirectory.TrimEnd("\"c, "/"c) & "\")
            Return source.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly commandText As String
        Private ReadOnly connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.commandText = commandText
            Me.connection = connection
        End Sub

        Friend Function ToSqlite() As SqliteCommand
            Dim command As New SqliteCommand(commandText, connection.Sqlite)
            For Each parameter In Parameters
                command.Parameters.Add(New SqliteParameter With {.Value = parameter.StoredValue()})
            Next
            Return command
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim command As SqliteCommand = ToSqlite()
            Return New OleDbDataReader(command, command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command = ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly command As SqliteCommand
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(command As SqliteCommand, reader As SqliteDataReader)
            Me.command = command
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return reader.GetValue(ordinal)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
            command.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' System.Data.OleDb's Fill opens a closed connection itself and closes it afterwards. This
        ''' one needs Open called first, because connection.Sqlite is Nothing until then.
        ''' </summary>
        Public Function Fill(dataTable As DataTable) As Integer
            Using command = SelectCommand.ToSqlite(), adapter As New SqliteDataAdapter(command)
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class

End Namespace
