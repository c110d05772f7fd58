' Stand-in for the ActiveX Data Objects type library (ADODB), on the Jet stand-in (stubs/OleDb).
' A Connection opens a .Dat database and executes statements. A Recordset holds the rows of a
' one-table SELECT with a current position; as in ADO, a record added or changed is written to the
' table (found by SQLite's rowid) when the cursor leaves it or on Update, and Delete removes the
' current one. Only the members the program calls.
Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenDynamic = 2
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
    End Enum

    Public Class Connection
        Public ConnectionString As String
        Friend Conn As New Data.OleDb.OleDbConnection
        Friend Recordsets As New Collections.Generic.List(Of Recordset)

        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Conn.ConnectionString = Me.ConnectionString
            Conn.Open()
        End Sub

        Public Sub Execute(ByVal CommandText As String)
            Dim Cmd As New Data.OleDb.OleDbCommand With {.CommandText = CommandText, .Connection = Conn}
            Cmd.ExecuteNonQuery()
        End Sub

        ' Closing the connection closes the recordsets opened over it; their pending changes are lost.
        Public Sub Close()
            For Each R As Recordset In Recordsets
                R.Close()
            Next
            Recordsets.Clear()
            Conn.Close()
        End Sub
    End Class

    Public Class Recordset
        Public ReadOnly Fields As New Fields(Me)
        Private Table As String
        Private Con As Connection
        Private Rows As Data.DataTable      ' column 0 is the row's rowid, the fields follow
        Private Pos As Integer              ' -1 is BOF, Rows.Rows.Count is EOF
        Private Deleted As Boolean          ' the current record was deleted; Pos holds the next
        Private Buffer() As Object          ' the record being changed or added
        Private Adding As Boolean

        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum, ByVal Options As Integer)
            If Not Rows Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            Dim Select1 As New Data.OleDb.OleDbCommand With {.Connection = ActiveConnection.Conn}
            Select1.CommandText = Text.RegularExpressions.Regex.Replace(Source, "^\s*SELECT\s", "SELECT rowid, ", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim NewRows As New Data.DataTable
            Dim Adapter As New Data.OleDb.OleDbDataAdapter With {.SelectCommand = Select1}
            Adapter.Fill(NewRows)
            Rows = NewRows
            Table = Text.RegularExpressions.Regex.Match(Source, "FROM\s+\[?(\w+)", Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value
            Con = ActiveConnection
            Con.Recordsets.Add(Me)
            Pos = 0
            Deleted = False
        End Sub

        Friend Sub Close()
            Rows = Nothing
            Buffer = Nothing
            Adding = False
        End Sub

        Private Sub CheckCurrent()
            If Deleted OrElse Pos < 0 OrElse Pos >= Rows.Rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
        End Sub

        Friend Function GetValue(ByVal Index As Integer) As Object
            If Not Buffer Is Nothing Then Return Buffer(Index + 1)
            CheckCurrent()
            Return Rows.Rows(Pos)(Index + 1)
        End Function

        Friend Sub SetValue(ByVal Index As Integer, ByVal Value As Object)
            If Buffer Is Nothing Then
                CheckCurrent()
                Buffer = Rows.Rows(Pos).ItemArray
            End If
            Buffer(Index + 1) = Value
        End Sub

        ' Writes the record being changed or added to the table; an added one becomes current.
        Public Sub Update()
            If Buffer Is Nothing Then Exit Sub
            Dim Names(Rows.Columns.Count - 2) As String
            Dim Cmd As New Data.OleDb.OleDbCommand With {.Connection = Con.Conn}
            For i As Integer = 1 To Rows.Columns.Count - 1
                Names(i - 1) = "[" & Rows.Columns(i).ColumnName & "]"
                Cmd.Parameters.AddWithValue(Names(i - 1), Buffer(i))
            Next
            If Adding Then
                Cmd.CommandText = "INSERT INTO [" & Table & "] (" & Join(Names, ", ") & ") VALUES (" & Join(Array.ConvertAll(Names, Function(N) "?"), ", ") & ")"
                Cmd.ExecuteNonQuery()
                Dim LastId As Data.OleDb.OleDbDataReader = New Data.OleDb.OleDbCommand With {.Connection = Con.Conn, .CommandText = "SELECT last_insert_rowid() AS Id"}.ExecuteReader()
                LastId.Read()
                Buffer(0) = LastId("Id")
                Rows.Rows.Add(Buffer)
                Pos = Rows.Rows.Count - 1
            Else
                Cmd.CommandText = "UPDATE [" & Table & "] SET " & Join(Names, " = ?, ") & " = ? WHERE rowid = ?"
                Cmd.Parameters.AddWithValue("rowid", Buffer(0))
                Cmd.ExecuteNonQuery()
                Rows.Rows(Pos).ItemArray = Buffer
            End If
            Buffer = Nothing
            Adding = False
        End Sub

        ' Leaving the current record writes a pending change first, as in ADO.
        Private Sub Leave()
            Update()
            Deleted = False
        End Sub

        Public Sub AddNew()
            Leave()
            Buffer = Rows.NewRow().ItemArray
            Adding = True
        End Sub

        Public Sub Delete(ByVal AffectRecords As AffectEnum)
            Leave()
            CheckCurrent()
            Dim Cmd As New Data.OleDb.OleDbCommand With {.Connection = Con.Conn, .CommandText = "DELETE FROM [" & Table & "] WHERE rowid = ?"}
            Cmd.Parameters.AddWithValue("rowid", Rows.Rows(Pos)(0))
            Cmd.ExecuteNonQuery()
            Rows.Rows.RemoveAt(Pos)
            Deleted = True
        End Sub

        Public Sub MoveFirst()
            Leave()
            Pos = 0
        End Sub

        Public Sub MoveLast()
            Leave()
            Pos = Rows.Rows.Count - 1
        End Sub

        Public Sub MoveNext()
            Move(1)
        End Sub

        Public Sub MovePrevious()
            Move(-1)
        End Sub

        ' From a deleted record the next one is already at Pos.
        Public Sub Move(ByVal NumRecords As Integer)
            If Deleted AndAlso NumRecords > 0 Then NumRecords -= 1
            Leave()
            Pos = Math.Max(-1, Math.Min(Pos + NumRecords, Rows.Rows.Count))
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly Owner As Recordset

        Friend Sub New(ByVal Owner As Recordset)
            Me.Owner = Owner
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Field
            Get
                Return New Field(Owner, Index)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly Owner As Recordset
        Private ReadOnly Index As Integer

        Friend Sub New(ByVal Owner As Recordset, ByVal Index As Integer)
            Me.Owner = Owner
            Me.Index = Index
        End Sub

        Public Property Value() As Object
            Get
                Return Owner.GetValue(Index)
            End Get
            Set(ByVal Value As Object)
                Owner.SetValue(Index, Value)
            End Set
        End Property
    End Class

End Namespace
