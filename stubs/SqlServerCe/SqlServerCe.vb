' Stand-in for SQL Server Compact (System.Data.SqlServerCe), a Windows library that cannot be had
' here. It holds only the members the program calls and hands the work to Mono.Data.Sqlite. It
' keeps what SQL Server Compact does that the program relies on: the device path in Data Source,
' the IDENTITY key, and nchar values that compare equal whatever trailing spaces they carry.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class SqlCeEngine
    Private ReadOnly connectionString As String

    Public Sub New(ByVal connectionString As String)
        Me.connectionString = connectionString
    End Sub

    Public Sub CreateDatabase()
        SqliteConnection.CreateFile(SqlCeConnection.FilePath(connectionString))
    End Sub
End Class

Public Class SqlCeConnection
    Friend ReadOnly Connection As SqliteConnection

    Public Sub New(ByVal connectionString As String)
        Connection = New SqliteConnection("Data Source=" & FilePath(connectionString) & ";Version=3")
    End Sub

    ''' <summary>
    ''' The file named by Data Source. A device path such as \My Documents\x.sdf is read with "/"
    ''' as the separator, since SQLite takes the name as written.
    ''' </summary>
    Friend Shared Function FilePath(ByVal connectionString As String) As String
        Dim source As Match = Regex.Match(connectionString, "data source\s*=\s*([^;]+)", RegexOptions.IgnoreCase)
        Return source.Groups(1).Value.Trim().Replace("\", "/")
    End Function

    Public Sub Open()
        Connection.Open()
    End Sub

    Public Sub Close()
        Connection.Close()
    End Sub
End Class

Public Class SqlCeCommand
    Private ReadOnly command As SqliteCommand

    Public Sub New(ByVal sql As String, ByVal connection As SqlCeConnection)
        ' SQLite's auto-numbered key is INTEGER PRIMARY KEY AUTOINCREMENT, and COLLATE RTRIM makes
        ' an nchar column ignore trailing spaces when it is compared.
        sql = Regex.Replace(sql, "\bint\s+IDENTITY\s*\(\s*1\s*,\s*1\s*\)\s+Primary\s+Key", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\bnchar\s*\(\s*\d+\s*\)", "$0 COLLATE RTRIM", RegexOptions.IgnoreCase)
        command = New SqliteCommand(sql, connection.Connection)
    End Sub

    Public Property CommandType() As CommandType
        Get
            Return command.CommandType
        End Get
        Set(ByVal value As CommandType)
            command.CommandType = value
        End Set
    End Property

    Public ReadOnly Property Parameters() As SqlCeParameterCollection
        Get
            Return New SqlCeParameterCollection(command.Parameters)
        End Get
    End Property

    Public Function ExecuteReader() As SqlCeDataReader
        Return New SqlCeDataReader(command.ExecuteReader())
    End Function

    Public Function ExecuteNonQuery() As Integer
        Return command.ExecuteNonQuery()
    End Function
End Class

Public Class SqlCeParameterCollection
    Private ReadOnly parameters As SqliteParameterCollection

    Friend Sub New(ByVal parameters As SqliteParameterCollection)
        Me.parameters = parameters
    End Sub

    Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
        parameters.AddWithValue(name, value)
    End Sub
End Class

Public Class SqlCeDataReader
    Private ReadOnly reader As SqliteDataReader

    Friend Sub New(ByVal reader As SqliteDataReader)
        Me.reader = reader
    End Sub

    Public Function Read() As Boolean
        Return reader.Read()
    End Function

    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Return reader(name)
        End Get
    End Property

    Public Sub Close()
        reader.Close()
    End Sub
End Class
