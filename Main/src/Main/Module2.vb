Namespace Main
''' <summary>
''' Maps a sent sentence to the Explorer routine or the operation it asks for. Both files are Jet
''' databases: Data\Dialogue\Explorer.Dat (table EX_Base) and Data\Dialogue\Operations.Dat (table
''' AI_Base, whose Menu column PrepareOperationMenu also reads).
''' </summary>
Module Module2

    Public FoundInExplorer As Boolean
    Public FoundOperation As Boolean
    ' Set by CheckCD (Operations_Part1): FOUND when a CD-ROM drive is there, SpecialTXTOP when the
    ' operation put its own text in Text1 in place of the row's reply.
    Public FOUND As Boolean
    Public SpecialTXTOP As Boolean
    Public OFConn As OleDb.OleDbConnection
    Public OFCommand As New OleDb.OleDbCommand
    Dim EXConn As OleDb.OleDbConnection
    Dim EXCommand As New OleDb.OleDbCommand

    ''' <summary>
    ''' True when every word of Request is in the sentence, as a whole word and in the same
    ''' order, with any words between: "WHAT TIME IS IT" is found in "SO WHAT TIME IS IT NOW ?".
    ''' </summary>
    Function RequestInSentence(ByVal Request As String, ByVal Sentence As String) As Boolean
        Dim Word As String
        Dim Position As Integer = 1
        Sentence = " " & UCase(Trim(Sentence)) & " "
        For Each Word In Split(UCase(Trim(Request)), " ")
            Position = InStr(Position, Sentence, " " & Word & " ")
            If Position = 0 Then Return False
            ' The next word may start at the space that ends this one.
            Position = Position + Len(Word) + 1
        Next
        Return True
    End Function

    ''' <summary>
    ''' Opens Data\Dialogue\FileName on Conn and runs SQL on it through Command.
    ''' </summary>
    Function OpenRequests(ByRef Conn As OleDb.OleDbConnection, ByVal Command As OleDb.OleDbCommand, ByVal FileName As String, ByVal SQL As String) As OleDb.OleDbDataReader
        Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\" & FileName & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Conn.Open()
        Command.CommandText = SQL
        Command.Connection = Conn
        Return Command.ExecuteReader
    End Function

    ''' <summary>
    ''' EX_Base (ID, Request, Explorer): the rows are tried in ID order, and each row whose
    ''' Request is in the sentence calls ExplorerN, N being its Explorer column, until one sets
    ''' FoundInExplorer. A whole command (SHOW TREE VIEW) picks a routine that needs no words; a
    ''' keyword (OPEN, COPY TO, ...) picks a routine that reads the item or path from the text
    ''' itself and sets the flag only when it finds one.
    ''' </summary>
    Sub SearchFromExplorerFile()
        Dim DR As OleDb.OleDbDataReader
        Dim Sentence As String
        FoundInExplorer = False
        Sentence = Trim(Form1.DefInstance.Text2.Text)
        DR = OpenRequests(EXConn, EXCommand, "Explorer.Dat", "SELECT Request, Explorer FROM EX_Base ORDER BY ID")
        Do While DR.Read
            If RequestInSentence(DR("Request"), Sentence) Then
                ' The routines pad Text2 with spaces and trim it only on success, so each try
                ' starts from the sentence as sent.
                Form1.DefInstance.Text2.Text = Sentence
                Select Case DR("Explorer")
                    Case 1 : Explorer1()
                    Case 2 : Explorer2()
                    Case 3 : Explorer3()
                    Case 4 : Explorer4()
                    Case 5 : Explorer5()
                    Case 6 : Explorer6()
                    Case 7 : Explorer7()
                    Case 8 : Explorer8()
                    Case 9 : Explorer9()
                    Case 10 : Explorer10()
                    Case 11 : Explorer11()
                    Case 12 : Explorer12()
                    Case 13 : Explorer13()
                    Case 14 : Explorer14()
                    Case 15 : Explorer15()
                    Case 16 : Explorer16()
                    Case 17 : Explorer17()
                    Case 18 : Explorer18()
                    Case 19 : Explorer19()
                    Case 20 : Explorer20()
                    Case 21 : Explorer21()
                    Case 22 : Explorer22()
                    Case 23 : Explorer23()
                    Case 24 : Explorer24()
                    Case 25 : Explorer25()
                    Case 26 : Explorer26()
                    Case 27 : Explorer27()
                    Case 28 : Explorer28()
                    Case 29 : Explorer29()
                    Case 30 : Explorer30()
                    Case 31 : Explorer31()
                    Case 32 : Explorer32()
                    Case 33 : Explorer33()
                    Case 34 : Explorer34()
                    Case 35 : Explorer35()
                End Select
                If FoundInExplorer = True Then Exit Do
            End If
        Loop
        EXConn.Close()
        If FoundInExplorer = False Then Form1.DefInstance.Text2.Text = Sentence
    End Sub

    ''' <summary>
    ''' AI_Base (ID, Menu, Request, Operation, Respond): the first row, in ID order, whose Request
    ''' is in the sentence runs OperationN, N being its Operation column, and sets FoundOperation.
    ''' Respond is written to Text1 before the operation runs, so the operation can add to it
    ''' (13, 14) or put its own text in its place (the date, the time, CheckCD's SpecialTXTOP).
    ''' </summary>
    Sub SearchFromOperationsFile()
        Dim DR As OleDb.OleDbDataReader
        Dim Sentence As String
        FoundOperation = False
        Sentence = Trim(Form1.DefInstance.Text2.Text)
        DR = OpenRequests(OFConn, OFCommand, "Operations.Dat", "SELECT Request, Operation, Respond FROM AI_Base ORDER BY ID")
        Do While DR.Read
            If RequestInSentence(DR("Request"), Sentence) Then
                FoundOperation = True
                ' CheckCD only ever sets these, so they are cleared for each operation.
                FOUND = False
                SpecialTXTOP = False
                Form1.DefInstance.Text1.Text = DR("Respond")
                Select Case DR("Operation")
                    Case 1 : Operation1()
                    Case 2 : Operation2()
                    Case 3 : Operation3()
                    Case 4 : Operation4()
                    Case 5 : Operation5()
                    Case 6 : Operation6()
                    Case 7 : Operation7()
                    Case 8 : Operation8()
                    Case 61 : Operation61()
                    Case 62 : Operation62()
                    Case 9 : Operation9()
                    Case 10 : Operation10()
                    Case 11 : Operation11()
                    Case 12 : Operation12()
                    Case 13 : Operation13()
                    Case 14 : Operation14()
                    Case 15 : Operation15()
                    Case 16 : Operation16()
                    Case 17 : Operation17()
                    Case 18 : Operation18()
                    Case 19 : Operation19()
                    Case 20 : Operation20()
                    Case 21 : Operation21()
                    Case 22 : Operation22()
                    Case 23 : Operation23()
                    Case 24 : Operation24()
                    Case 25 : Operation25()
                    Case 26 : Operation26()
                    Case 27 : Operation27()
                    Case 28 : Operation28()
                    Case 29 : Operation29()
                    Case 30 : Operation30()
                    Case 31 : Operation31()
                    Case 32 : Operation32()
                    Case 33 : Operation33()
                    Case 34 : Operation34()
                    Case 35 : Operation35()
                    Case 36 : Operation36()
                    Case 37 : Operation37()
                    Case 38 : Operation38()
                    Case 39 : Operation39()
                    Case 40 : Operation40()
                End Select
                Exit Do
            End If
        Loop
        OFConn.Close()
    End Sub

End Module
End Namespace
