' Stand-in for SQL Server Compact, whose package holds Windows DLLs only: the members that OLLE
' calls, handing on to SQLite through Mono.Data.Sqlite. A database's password is kept in its
' table sqlce_password; a database without one has the empty password.
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    <Flags()> Public Enum ResultSetOptions
        Updatable = 1
        Scrollable = 2
    End Enum

    Public Class SqlCeConnection
        Friend ReadOnly Inner As SqliteConnection
        Private ReadOnly password As String

        ''' <summary>
        ''' Takes "Data Source = \device\path;Password=..."; the device path lies under the current folder.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim path As String = Setting(connectionString, "data source").TrimStart("\"c).Replace("\"c, "/"c)
            password = Setting(connectionString, "password")
            Inner = New SqliteConnection("Data Source=" & IO.Path.GetFullPath(path) & ";FailIfMissing=True")
        End Sub

        Friend Shared Function Setting(ByVal connectionString As String, ByVal name As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim pair As String() = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().ToLowerInvariant() = name Then Return pair(1).Trim()
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Opens the database, which must exist and have this connection's password.
        ''' </summary>
        Public Sub Open()
            Inner.Open()
            Dim saved As String = ""
            Using cmd As New SqliteCommand("SELECT count(*) FROM sqlite_master WHERE name = 'sqlce_password'", Inner)
                If CLng(cmd.ExecuteScalar()) > 0 Then
                    cmd.CommandText = "SELECT password FROM sqlce_password"
                    saved = cmd.ExecuteScalar()
                End If
            End Using
            If saved <> password Then
                Inner.Close()
                ' A wrong password gives an InvalidOperationException here, whereas SQL Server
                ' Compact throws a SqlCeException, so a Catch that names only SqlCeException does
                ' not catch this one.
                Throw New InvalidOperationException("The password of the database is not the one given.")
            End If
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand(Me)
        End Function
    End Class

    Public Class SqlCeCommand
        Private ReadOnly connection As SqlCeConnection
        Private ReadOnly inner As SqliteCommand

        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text

        Friend Sub New(ByVal connection As SqlCeConnection)
            Me.connection = connection
            inner = connection.Inner.CreateCommand()
            Parameters = New SqlCeParameterCollection(inner.Parameters)
        End Sub

        Public ReadOnly Property Parameters As SqlCeParameterCollection

        ''' <summary>
        ''' Reads every row of the query, or of the table that TableDirect names.
        ''' </summary>
        Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
            ' The options are ignored: every row is read at once into a DataTable. The result set
            ' and its view are therefore a snapshot that later writes, Insert among them, do not
            ' change, and ReadFirst and ReadLast work under any options. SQL Server Compact's
            ' result set is instead a cursor on the database that honours Scrollable and
            ' Updatable.
            inner.CommandText = If(CommandType = CommandType.TableDirect, "SELECT * FROM " & CommandText, CommandText)
            Dim table As New DataTable(If(CommandType = CommandType.TableDirect, CommandText, ""))
            Using reader As SqliteDataReader = inner.ExecuteReader()
                table.Load(reader)
            End Using
            Return New SqlCeResultSet(connection, table)
        End Function
    End Class

    Public Class SqlCeParameterCollection
        Private ReadOnly inner As SqliteParameterCollection

        Friend Sub New(ByVal inner As SqliteParameterCollection)
            Me.inner = inner
        End Sub

        Public Sub Clear()
            inner.Clear()
        End Sub

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            inner.AddWithValue(parameterName, value)
        End Sub
    End Class

    Public Class SqlCeResultSet
        Private ReadOnly connection As SqlCeConnection
        Private ReadOnly table As DataTable
        Private position As Integer = -1

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal table As DataTable)
            Me.connection = connection
            Me.table = table
            ' A row added to the view would not reach the database, so it takes none; Insert adds them.
            table.DefaultView.AllowNew = False
        End Sub

        Public ReadOnly Property ResultSetView As DataView
            Get
                Return table.DefaultView
            End Get
        End Property

        Public Function ReadFirst() As Boolean
            position = 0
            Return position < table.Rows.Count
        End Function

        Public Function ReadLast() As Boolean
            position = table.Rows.Count - 1
            Return position >= 0
        End Function

        Public Function Read() As Boolean
            position += 1
            Return position < table.Rows.Count
        End Function

        Public Function GetInt64(ByVal ordinal As Integer) As Long
            Return CLng(table.Rows(position)(ordinal))
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return CStr(table.Rows(position)(ordinal))
        End Function

        Public Function CreateRecord() As SqlCeUpdatableRecord
            Return New SqlCeUpdatableRecord(table.Columns.Count)
        End Function

        ''' <summary>
        ''' Adds the record to the table; an id that is there already makes it fail.
        ''' </summary>
        Public Sub Insert(ByVal record As SqlCeUpdatableRecord)
            Dim names As New List(Of String)
            Using cmd As SqliteCommand = connection.Inner.CreateCommand()
                For i As Integer = 0 To table.Columns.Count - 1
                    names.Add("@p" & i)
                    cmd.Parameters.AddWithValue("@p" & i, record.Values(i))
                Next
                cmd.CommandText = "INSERT INTO " & table.TableName & " VALUES (" & String.Join(", ", names) & ")"
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Class SqlCeUpdatableRecord
        Friend ReadOnly Values As Object()

        Friend Sub New(ByVal fieldCount As Integer)
            Values = New Object(fieldCount - 1) {}
        End Sub

        Public Sub SetInt64(ByVal ordinal As Integer, ByVal value As Long)
            Values(ordinal) = value
        End Sub

        Public Sub SetString(ByVal ordinal As Integer, ByVal value As String)
            Values(ordinal) = value
        End Sub
    End Class

    Public Class SqlCeEngine
        Public Property LocalConnectionString As String

        ''' <summary>
        ''' With an empty destination Data Source, compacts the database in place and gives it the
        ''' destination's password; opening the source with its own password must succeed first.
        ''' </summary>
        Public Sub Compact(ByVal destinationConnectionString As String)
            If SqlCeConnection.Setting(destinationConnectionString, "data source") <> "" Then Throw New NotSupportedException("Only a compact in place is supported.")
            Dim source As New SqlCeConnection(LocalConnectionString)
            source.Open()
            Using cmd As SqliteCommand = source.Inner.CreateCommand()
                cmd.CommandText = "CREATE TABLE IF NOT EXISTS sqlce_password (password TEXT); DELETE FROM sqlce_password; INSERT INTO sqlce_password VALUES (@password)"
                cmd.Parameters.AddWithValue("@password", SqlCeConnection.Setting(destinationConnectionString, "password"))
                cmd.ExecuteNonQuery()
                cmd.CommandText = "VACUUM"
                cmd.ExecuteNonQuery()
            End Using
            source.Close()
        End Sub
    End Class

End Namespace
