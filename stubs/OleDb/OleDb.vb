' Stand-in for System.Data.OleDb with the Jet engine, which Mono does not implement. It is compiled
' as source into each project that uses OleDb, where it takes precedence over System.Data's types.
' A .Dat database is a text file of SQL statements (CREATE TABLE and INSERT). Open loads it into an
' in-memory SQLite database (Mono.Data.Sqlite); a statement that changes it writes the whole
' database back to the file in the same form. The Jet password in the connection string is not
' checked. Only the members the program calls are here.
Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Public ConnectionString As String
        Friend Db As Mono.Data.Sqlite.SqliteConnection
        Private FilePath As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public Sub Open()
            If Not Db Is Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            FilePath = Text.RegularExpressions.Regex.Match(ConnectionString, "DATA SOURCE=([^;]*)", Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value
            If Not IO.File.Exists(FilePath) Then Throw New IO.FileNotFoundException("Could not find file '" & FilePath & "'.", FilePath)
            Db = New Mono.Data.Sqlite.SqliteConnection("Data Source=:memory:")
            Db.Open()
            Using Load As New Mono.Data.Sqlite.SqliteCommand(IO.File.ReadAllText(FilePath), Db)
                Load.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If Db Is Nothing Then Exit Sub
            Db.Close()
            Db = Nothing
        End Sub

        ' Writes every table back to the file as CREATE TABLE and INSERT statements.
        Friend Sub Save()
            Dim Out As New Text.StringBuilder
            Dim Tables As New DataTable
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand("SELECT name, sql FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite_%'", Db)
                Tables.Load(Cmd.ExecuteReader())
            End Using
            For Each T As DataRow In Tables.Rows
                Out.Append(T("sql")).Append(";").Append(vbLf)
                Using Cmd As New Mono.Data.Sqlite.SqliteCommand("SELECT * FROM [" & T("name") & "]", Db), Rdr As Mono.Data.Sqlite.SqliteDataReader = Cmd.ExecuteReader()
                    While Rdr.Read()
                        Dim Values(Rdr.FieldCount - 1) As String
                        For i As Integer = 0 To Rdr.FieldCount - 1
                            Dim V As Object = Rdr.GetValue(i)
                            If IsDBNull(V) Then
                                Values(i) = "NULL"
                            ElseIf TypeOf V Is String Then
                                Values(i) = "'" & Replace(V, "'", "''") & "'"
                            Else
                                Values(i) = Convert.ToString(V, Globalization.CultureInfo.InvariantCulture)
                            End If
                        Next
                        Out.Append("INSERT INTO ").Append(T("name")).Append(" VALUES (").Append(Join(Values, ", ")).Append(");").Append(vbLf)
                    End While
                End Using
            Next
            IO.File.WriteAllText(FilePath, Out.ToString())
        End Sub
    End Class

    Friend Class OleDbParameterCollection
        Friend Values As New Collections.Generic.List(Of Object)

        Public Sub Clear()
            Values.Clear()
        End Sub

        ' Jet binds "?" markers by position, so the name is not kept.
        Public Sub AddWithValue(ByVal ParameterName As String, ByVal Value As Object)
            Values.Add(Value)
        End Sub
    End Class

    Friend Class OleDbCommand
        Public CommandText As String
        Public Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Me.CommandText = CommandText
            Me.Connection = Connection
        End Sub

        Private Function Prepare() As Mono.Data.Sqlite.SqliteCommand
            ' Jet's "DELETE * FROM" is "DELETE FROM" in SQLite.
            Dim Cmd As New Mono.Data.Sqlite.SqliteCommand(Text.RegularExpressions.Regex.Replace(CommandText, "^\s*DELETE\s+\*\s+FROM", "DELETE FROM", Text.RegularExpressions.RegexOptions.IgnoreCase), Connection.Db)
            For Each V As Object In Parameters.Values
                Cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = V})
            Next
            Return Cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            If Connection.Db Is Nothing Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            Return New OleDbDataReader(Prepare().ExecuteReader())
        End Function

        Public Function ExecuteScalar() As Object
            If Connection.Db Is Nothing Then Throw New InvalidOperationException("ExecuteScalar requires an open and available Connection. The connection's current state is closed.")
            Return Prepare().ExecuteScalar()
        End Function

        Public Function ExecuteNonQuery() As Integer
            If Connection.Db Is Nothing Then Throw New InvalidOperationException("ExecuteNonQuery requires an open and available Connection. The connection's current state is closed.")
            ExecuteNonQuery = Prepare().ExecuteNonQuery()
            Connection.Save()
        End Function
    End Class

    Friend Class OleDbDataReader
        Friend Rdr As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal Rdr As Mono.Data.Sqlite.SqliteDataReader)
            Me.Rdr = Rdr
        End Sub

        Public Function Read() As Boolean
            Return Rdr.Read()
        End Function

        Public Sub Close()
            Rdr.Close()
        End Sub

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Rdr(Name)
            End Get
        End Property
    End Class

    Friend Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        ' Appends the rows to the table, adding its columns the first time.
        Public Function Fill(ByVal Table As DataTable) As Integer
            Dim Rdr As Mono.Data.Sqlite.SqliteDataReader = SelectCommand.ExecuteReader().Rdr
            If Table.Columns.Count = 0 Then
                For i As Integer = 0 To Rdr.FieldCount - 1
                    Table.Columns.Add(Rdr.GetName(i), GetType(Object))
                Next
            End If
            While Rdr.Read()
                Dim Values(Rdr.FieldCount - 1) As Object
                Rdr.GetValues(Values)
                Table.Rows.Add(Values)
                Fill += 1
            End While
            Rdr.Close()
        End Function
    End Class

End Namespace
