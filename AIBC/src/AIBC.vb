' Produces chat replies: the input in Text2 is matched against request patterns in the AI_Base
' tables of Jet database files under DPath\Data\Dialogue, tried in a fixed order, and the first
' matching row supplies the reply written to Text1. The searches report through the shared
' SuccessToFind and CurRec, and AIConn stays on the file last searched, so the reply step reads
' the row from the file that matched. Replies are "**"-separated lists rotated by RespondRank.
' SpecOP routes a reply to follow-ups for arithmetic, colours, opposites, capitals or countries;
' other routines fill <AM> tags and handle repeated inputs, learning, names and random texts.
Imports System.Data.OleDb

''' <summary>
''' All state lives in instance fields shared by every routine, including AIConn, AICommand and the
''' AIText buffer, so one instance carries the reply rotation, learning mode and repeat counters
''' from turn to turn, and two calls running at the same time would overwrite each other's positions
''' and results.
''' </summary>
Public Class AIBC

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Replaced with a new connection each time a dialogue file is searched. The cascade stops at
    ''' the first match, so the file searched last is the one that set CurRec, and HavRespond and
    ''' STRDSpecialRespond read the reply from it without reconnecting.
    ''' </summary>
    Private AIConn As OleDb.OleDbConnection
    ''' <summary>
    ''' Reused for every AI_Base query; each routine sets CommandText and Connection again before
    ''' executing, so no earlier setting carries over.
    ''' </summary>
    Private AICommand As New OleDb.OleDbCommand
    Private AIDR As OleDb.OleDbDataReader
    ''' <summary>
    ''' Used by SaveLearn, which clears its parameters before adding the two values for each insert.
    ''' </summary>
    Private AIInsert As New OleDb.OleDbCommand
    ''' <summary>
    ''' Request scan state shared by the search routines: Areq is the 1-based position where the
    ''' next segment starts, Dreq the position of the separator found from there, and Breq the
    ''' length to select. Each row resets Areq to 1.
    ''' </summary>
    Private Areq As Integer = 1
    Private Breq As Integer
    Private Creq As Integer
    Private Dreq As Integer
    ''' <summary>
    ''' The same cursor scheme for picking a reply out of a Respond text: Ares is where the next
    ''' reply starts, Dres the next "**" found, Bres the selection length, and Cres counts replies
    ''' up to RespondRank.
    ''' </summary>
    Private Ares As Integer = 1
    Private Bres As Integer
    Private Cres As Integer
    Private Dres As Integer
    ''' <summary>
    ''' ID of the AI_Base row that matched; the search routines set it together with SuccessToFind,
    ''' and the reply step queries that ID in the file AIConn points at.
    ''' </summary>
    Private CurRec As Integer
    ''' <summary>
    ''' Off-screen text box used as a string buffer: substrings are taken by setting a selection and
    ''' reading SelectedText. Its SelectionStart is 0-based while InStr positions are 1-based, which
    ''' is where the +1 and -1 adjustments in the scanning code come from.
    ''' </summary>
    Private AIText As New System.Windows.Forms.TextBox
    ''' <summary>
    ''' Matrix1 clears it at the start of a turn; the search routines and LearnEngine set it to
    ''' true, and the cascade checks it after every file and stops at the first true value.
    ''' </summary>
    Public SuccessToFind As Boolean
    ''' <summary>
    ''' 1-based number of the reply to take from a "**"-separated Respond list. It rises by one
    ''' after each reply and returns to 1 when the requested reply does not exist, so replies cycle.
    ''' It is one counter for all rows, so the reply picked for a row depends on how many replies
    ''' were given before it.
    ''' </summary>
    Public RespondRank As Integer = 1
    ''' <summary>
    ''' Root folder; every dialogue file is opened from DPath &amp; "\Data\Dialogue\", so it has to
    ''' be set before any search or loader runs.
    ''' </summary>
    Public DPath As String
    ''' <summary>
    ''' "-" means no follow-up. Matrix1 sets OPPOSITES, CAPITALS, COUNTRIES, COLORS or AM_ARE after
    ''' a match in the matching file and MathEngine sets MATH; Convert_AM and AMRE change behaviour
    ''' by it, and the math, colour, opposite, capital and country handlers set it back to "-".
    ''' </summary>
    Public SpecOP As String = "-"
    Public RoboName As String
    ''' <summary>
    ''' File name inside the Dialogue folder that SpecialFileLoad, MainFileLoad and STRDLEVEL open;
    ''' Matrix1 sets it before each call.
    ''' </summary>
    Private FileLoad As String
    ''' <summary>
    ''' When true the loaders use the looser matching of SearchLevels3 and SearchLevels4, and
    ''' Matrix1 adds searches of the FinalAM_ARE files and, with DiaFileTrans at 1, of Learn.Dat.
    ''' </summary>
    Public TheLastSearch As Boolean = False
    ''' <summary>
    ''' Set to 1 by UnderStand and back to 0 by LearnEngine; Learn.Dat is searched only while it is
    ''' 1 and TheLastSearch is true.
    ''' </summary>
    Public DiaFileTrans As Integer = 0
    ''' <summary>
    ''' 0-based position in Text1 just past the text Convert_AM or Convert_AMQ put in place of a
    ''' tag; Convert_AM_EXT inserts further words at this position.
    ''' </summary>
    Private DEFNO As Integer
    ''' <summary>
    ''' Phrase that Convert_AM, Convert_AMQ and Convert_AM_EXT look for in Text2, set by the caller
    ''' before each call.
    ''' </summary>
    Private SrchFor1 As String
    ''' <summary>
    ''' Offset passed to AMRE: how far past the start of SrchFor1 the search for the following space
    ''' begins, so that spaces inside a multi-word phrase are skipped.
    ''' </summary>
    Private SlctLen1 As Integer
    ''' <summary>
    ''' Set by Convert_AM and Convert_AMQ when a tag in Text1 was filled; YOU_ARE and YOU_ARE_QES
    ''' stop trying further words once it is true.
    ''' </summary>
    Private AMfound As Boolean = False
    ''' <summary>
    ''' Compared with a fixed key string at the start of Matrix1, YOU_ARE and YOU_ARE_QES; with any
    ''' other value those routines return without doing anything.
    ''' </summary>
    Public PlugProtect As String = CStr(0)
    ''' <summary>
    ''' Text CallName puts in place of, or in front of, the &lt;N&gt; tag.
    ''' </summary>
    Private FirstName As String

    ''' <summary>
    ''' Searches the FileLoad file by whole "**"-separated segments of each Request: SearchLevels2
    ''' needs the input to equal a segment, SearchLevels4 needs a segment to occur in it as whole
    ''' words. Matrix1 uses this for the S_ files, before the word-based main files.
    ''' </summary>
    Public Sub SpecialFileLoad()
        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\" & FileLoad & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        If TheLastSearch = True Then
            SearchLevels4()
        Else
            SearchLevels2()
        End If
    End Sub

    ''' <summary>
    ''' Searches FileLoad word by word instead: a row matches when every space-separated word of its
    ''' Request is found in the input, as a whole word with SearchLevels, or as any substring with
    ''' SearchLevels3 when TheLastSearch is set.
    ''' </summary>
    Public Sub MainFileLoad()
        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\" & FileLoad & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        If TheLastSearch = True Then
            SearchLevels3()
        Else
            SearchLevels()
        End If
    End Sub

    ''' <summary>
    ''' Main reply routine. It walks the dialogue files in a fixed order and stops at the first file
    ''' whose search sets SuccessToFind; the match leaves CurRec and AIConn on the row, and
    ''' HavRespond reads its reply into Text1, advances RespondRank and runs the follow-up named by
    ''' SpecOP. When nothing matches it returns with Text1 unchanged and SuccessToFind false. Errors
    ''' the search routines do not catch themselves, such as from STRDLEVEL or the reply step, reach
    ''' the Catch and are shown in a message box.
    ''' </summary>
    Public Sub Matrix1()

        ' The Then branch is empty: the whole routine runs only in the Else, that is when
        ' PlugProtect equals the key string.
        If Not PlugProtect = "PLUGIN_KEY_PLACEHOLDER" Then
        Else
            Dim AIDR As OleDb.OleDbDataReader

            Try

                ' Each search only ever sets this to true, so it must start false for the checks
                ' after each file to mean anything.
                SuccessToFind = False

                ' While learning mode is on, LearnEngine handles the turn by choosing a row of
                ' LRNdia.Dat into CurRec and AIConn; control then leaves this If and goes straight
                ' into HavRespond without any search.
                If LRNActive = True Then
                    LearnEngine()
                Else

                    ' The S_ files come first and use segment matching through SpecialFileLoad, so
                    ' an input that equals (or, with TheLastSearch, contains) one of their phrases
                    ' is answered from them before the word-based search of the same topics below.
                    FileLoad = "S_Afraid.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_Angry.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_End.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_Laugh.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_Smile.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_Start.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_Worried.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_About.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_Danger.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_Architect.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "S_Normal.Dat"
                    SpecialFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    ' Main topic files, searched by words through MainFileLoad; the order decides
                    ' which topic answers when an input holds the request words of several files.
                    FileLoad = "Afraid.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "Angry.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "End.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "Laugh.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "Smile.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "Start.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "Worried.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "About.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "Danger.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "Architect.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    ' These four files also set SpecOP, which makes HavRespond run the matching
                    ' lookup on the reply after reading it.
                    FileLoad = "Opposites.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then
                        SpecOP = "OPPOSITES"
                        GoTo HavRespond
                    End If

                    FileLoad = "Capitals.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then
                        SpecOP = "CAPITALS"
                        GoTo HavRespond
                    End If

                    FileLoad = "Countries.dat"
                    MainFileLoad()
                    If SuccessToFind = True Then
                        SpecOP = "COUNTRIES"
                        GoTo HavRespond
                    End If

                    FileLoad = "Colors.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then
                        SpecOP = "COLORS"
                        GoTo HavRespond
                    End If

                    FileLoad = "Proverbs.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    ' Special-subject file; STRDSpecialRequest does its own matching and builds
                    ' the reply in Text1, so a match ends the turn here without HavRespond or any
                    ' SpecOP step.
                    FileLoad = "STRD_SBJCTS.Dat"
                    STRDSpecialRequest()

                    If SuccessToFind = True Then Exit Sub

                    FileLoad = "NormalQES.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    FileLoad = "Normal.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    ' If nothing above matched and the input contains RoboName, the jump ends the
                    ' Try block with no reply, skipping the AM_ARE, math, learned and one-word
                    ' searches.
                    If InStr(Text2.Text, RoboName) Then GoTo 1009

                    ' Phrase matching against the FinalAM_ARE files; a match sets SpecOP to
                    ' AM_ARE, which is what lets Convert_AM fill the <AM> tag later.
                    If TheLastSearch = True Then

                        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\FinalAM_ARE_QES.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
                        SearchLevels4()
                        If SuccessToFind = True Then
                            SpecOP = "AM_ARE"
                            GoTo HavRespond
                        End If

                        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\FinalAM_ARE.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
                        SearchLevels4()
                        If SuccessToFind = True Then
                            SpecOP = "AM_ARE"
                            GoTo HavRespond
                        End If

                    End If

                    ' MathEngineLoc only says whether the input mentions a number; Math.Dat must
                    ' also match before MathEngine runs, and a completed evaluation sets SpecOP to
                    ' MATH so MathResult fills the reply after HavRespond.
                    MathEngineLoc()
                    If MathLoc = True Then
                        FileLoad = "Math.Dat"
                        MainFileLoad()
                        If SuccessToFind = True Then
                            MathEngine()
                            If MathCheck = True Then GoTo HavRespond
                            ' A Math.Dat match whose evaluation failed ends the turn with this
                            ' fixed message instead of a database reply.
                            Text1.Text = "I CAN'T CALCULATE THIS EQUATION, BE SURE THAT YOU TYPED IT RIGHT."
                            Exit Sub
                        End If
                    End If

                    ' Replies stored by SaveLearn, searched word by word like the main files, so
                    ' every keyword saved by FilterLearnReq must appear in the input.
                    FileLoad = "Learned.Dat"
                    MainFileLoad()
                    If SuccessToFind = True Then GoTo HavRespond

                    ' Without TheLastSearch, OneWord.Dat needs the whole input to equal one of its
                    ' segments.
                    If TheLastSearch = False Then
                        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\OneWord.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
                        SearchLevels2()
                        If SuccessToFind = True Then GoTo HavRespond
                    End If

                    ' With DiaFileTrans at 1, a Learn.Dat match also calls FilterLearnReq, which
                    ' keeps the input's keywords and turns learning mode on, so the next turn goes
                    ' to LearnEngine.
                    If TheLastSearch = True And DiaFileTrans = 1 Then
                        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\Learn.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
                        SearchLevels4()
                        If SuccessToFind = True Then
                            FilterLearnReq()
                            GoTo HavRespond
                        End If
                    End If

                    ' With TheLastSearch, OneWord.Dat is searched last and its phrases may occur
                    ' anywhere in the input as whole words.
                    If TheLastSearch = True Then
                        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\OneWord.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
                        SearchLevels4()
                        If SuccessToFind = True Then GoTo HavRespond
                    End If

                    ' No file matched: SuccessToFind stays false and Text1 keeps its earlier
                    ' content.
                    Exit Sub

                End If

' Reply step, reached after every successful search or learning step: it reads the Respond column
' of row CurRec and takes reply number RespondRank from its "**"-separated list.
HavRespond:
1000:
                Do
1:
                    Ares = 1
                    ' AIConn is the connection of the file whose search matched, or of LRNdia.Dat
                    ' in learning mode; it is closed again after each pass.
                    AIConn.Open()
                    AICommand.CommandText = "SELECT * FROM AI_Base WHERE ID=" & CurRec.ToString
                    AICommand.Connection = AIConn
                    AIDR = AICommand.ExecuteReader
                    While AIDR.Read
                        AIText.Text = AIDR("Respond")
                        ' Walks to reply number RespondRank. For "YES**SURE**OK" with RespondRank
                        ' 2: the first pass finds "**" at 4, selects from 0 and sets Ares to 5;
                        ' the second finds "**" at 10, starts at 0-based 5 with Bres 5, and the
                        ' length Bres - 1 set after the loop gives "SURE".
                        For Cres = 1 To RespondRank
                            Dres = InStr(Ares, AIText.Text, "**")
                            If Dres > Ares Then
                                ' When Ares is 1 the first reply starts at 0-based 0 and Bres
                                ' carries one extra, which Bres - 1 removes; later replies start
                                ' at 0-based Ares, the character after the second star, because
                                ' Ares was set to the first star plus one.
                                If Ares = 1 Then
                                    AIText.SelectionStart = 0
                                    Bres = Dres - Ares + 1
                                Else
                                    AIText.SelectionStart = Ares
                                    Bres = Dres - Ares
                                End If
                                Ares = Dres + 1
                            Else
                                ' No further separator, so this is the last reply and the
                                ' selection runs to the end of the text.
                                If Ares = 1 Then
                                    AIText.SelectionStart = 0
                                    Bres = Len(AIText.Text) + 1
                                Else
                                    AIText.SelectionStart = Ares
                                    Bres = Len(AIText.Text)
                                End If
                                ' RespondRank asks for more replies than the list holds: an empty
                                ' selection is made and the loop below starts over with
                                ' RespondRank 1. With three replies and RespondRank 4, the third
                                ' pass lands here and the first reply is used instead.
                                If Not RespondRank <= Cres Then AIText.SelectionLength = 0 : GoTo SHOWSTR
                            End If
                        Next
                        AIText.SelectionLength = Bres - 1
                        Text1.Text = UCase(Trim(AIText.SelectedText))
                    End While
SHOWSTR:
                    AIConn.Close()
                    ' The loop ends only when some reply text was selected.
                    If Not Trim(AIText.SelectedText) = "" Then Exit Do
                    ' Empty pick, because the rank ran past the list or the reply was blank: retry
                    ' from the first reply.
                    RespondRank = 1
                Loop

                ' Advances the rotation, so the next match of any row takes the following reply.
                RespondRank = RespondRank + 1
                ' SpecOP holds one value, so at most one of these handlers runs; each fills tags
                ' in the reply that is now in Text1.
                If SpecOP = "MATH" Then MathResult()
                If SpecOP = "OPPOSITES" Then Oppositing()
                If SpecOP = "COLORS" Then Coloring()
                If SpecOP = "CAPITALS" Then Capitaling()
                If SpecOP = "COUNTRIES" Then Countring()

1009:
            Catch ex As Exception
                ' Any error in the cascade or reply step ends the turn here with its message
                ' shown; Text1 keeps whatever was written before the error.
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Word-set search over all rows of AI_Base: a row matches when each space-separated word of
    ''' its Request occurs as a whole word in the input, ignoring case and order. Request "WEATHER
    ''' TODAY" matches the input "how is the weather today". The first matching row sets
    ''' SuccessToFind and CurRec and ends the search.
    ''' </summary>
    Public Sub SearchLevels()
        Try

            AIConn.Open()
            AICommand.CommandText = "SELECT ID,Request FROM AI_Base"
            AICommand.Connection = AIConn
            Dim AIDR As OleDb.OleDbDataReader = AICommand.ExecuteReader

            While AIDR.Read
                Areq = 1
                AIText.Text = AIDR("Request")
NEWREQ:
                ' Finds the space that ends the current word; no space after Areq means the word
                ' is the last one.
                Dreq = InStr(Areq, AIText.Text, " ", vbTextCompare)
                If Dreq > Areq Then
                    If Areq = 1 Then
                        AIText.SelectionStart = 0
                        Breq = Dreq - Areq
                    Else
                        ' Here Areq is the 1-based start of the word, so Areq - 1 is its 0-based
                        ' start.
                        AIText.SelectionStart = Areq - 1
                        Breq = Dreq - Areq
                    End If
                    Areq = Dreq + 1
                Else
                    If Areq = 1 Then
                        AIText.SelectionStart = 0
                    Else
                        AIText.SelectionStart = Areq - 1
                    End If
                    ' Last word: the selection runs to the end of the Request, and only this test
                    ' can set a match, so a row matches only after every earlier word was found.
                    AIText.SelectionLength = Len(AIText.Text)
                    ' Padding both strings with spaces makes this a whole-word test: " CAT " is
                    ' not found in " CATALOG ".
                    If InStr(" " & UCase(Trim(Text2.Text)) & " ", " " & UCase(Trim(AIText.SelectedText)) & " ", vbTextCompare) Then
                        SuccessToFind = True
                        CurRec = AIDR("ID")
                    End If
                    If SuccessToFind = True Then
                        AIConn.Close()
                        Exit Sub
                    Else
                        ' The last word is not in the input, so this row fails and the next one is
                        ' read.
                        Continue While
                    End If
                End If
                AIText.SelectionLength = Breq
                ' A blank word ends the search of the whole file with no match.
                If Trim(AIText.SelectedText) = "" Then
                    AIConn.Close()
                    Exit Sub
                End If
                ' A found word moves on to the next one; otherwise control drops to End While, so
                ' the row fails and the next row is read.
                If InStr(" " & UCase(Trim(Text2.Text)) & " ", " " & UCase(Trim(AIText.SelectedText)) & " ", vbTextCompare) Then GoTo NEWREQ
            End While
            AIConn.Close()

        Catch ex As Exception
            ' A failure, such as a file that cannot be opened, is shown in a message box and
            ' counts as no match, so Matrix1 goes on to the next file.
            AIConn.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Segment search: each Request holds alternatives separated by "**", and a row matches only
    ''' when the whole trimmed input equals one of them, ignoring case. Request "HI**HELLO" matches
    ''' "hello" but not "hello there". The first matching row sets SuccessToFind and CurRec.
    ''' </summary>
    Public Sub SearchLevels2()
        Try

            AIConn.Open()
            AICommand.CommandText = "SELECT * FROM AI_Base"
            AICommand.Connection = AIConn
            Dim AIDR As OleDb.OleDbDataReader = AICommand.ExecuteReader

            While AIDR.Read
                Areq = 1
                AIText.Text = AIDR("Request")
                Do While True
                    Dreq = InStr(Areq, AIText.Text, "**", vbTextCompare)
                    If Dreq > Areq Then
                        If Areq = 1 Then
                            AIText.SelectionStart = 0
                            ' Worked through "HI**HELLO**HEY": "**" at 3 selects from 0-based 0
                            ' for Breq - 1 = 2 characters, "HI", and Areq becomes 4; the next "**"
                            ' at 10 starts at 0-based 4 for 5 characters, "HELLO"; no "**" is
                            ' found from 11, so the rest, "HEY", is taken in the branch below.
                            Breq = Dreq - Areq + 1
                        Else
                            AIText.SelectionStart = Areq
                            Breq = Dreq - Areq
                        End If
                        Areq = Dreq + 1
                    Else
                        ' For a one-segment Request, Areq 1 becomes 0 so the whole text is taken;
                        ' otherwise 0-based Areq is the character after the last "**".
                        If Areq = 1 Then Areq = 0
                        AIText.SelectionStart = Areq
                        AIText.SelectionLength = Len(AIText.Text)
                        ' Whole-string equality after trimming and upper-casing: extra words in
                        ' the input prevent a match.
                        If UCase(Trim(Text2.Text)) = UCase(Trim(AIText.SelectedText)) Then
                            SuccessToFind = True
                            CurRec = AIDR("ID")
                        End If
                        If SuccessToFind = True Then
                            AIConn.Close()
                            Exit Sub
                        Else
                            Exit Do
                        End If
                    End If
                    AIText.SelectionLength = Breq - 1
                    ' A blank segment ends the search of the whole file with no match.
                    If Trim(AIText.SelectedText) = "" Then
                        AIConn.Close()
                        Exit Sub
                    End If
                    If UCase(Trim(Text2.Text)) = UCase(Trim(AIText.SelectedText)) Then
                        SuccessToFind = True
                        CurRec = AIDR("ID")
                        AIConn.Close()
                        Exit Sub
                    End If
                Loop
            End While
            AIConn.Close()

        Catch ex As Exception
            ' As in SearchLevels, an error is shown and counts as no match for this file.
            AIConn.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same word-by-word scan as SearchLevels, but each word only needs to occur somewhere in the
    ''' input as a substring, so the Request word "SUN" is found in "SUNDAY". Used when
    ''' TheLastSearch is set.
    ''' </summary>
    Public Sub SearchLevels3()
        Try

            AIConn.Open()
            AICommand.CommandText = "SELECT ID,Request FROM AI_Base"
            AICommand.Connection = AIConn
            Dim AIDR As OleDb.OleDbDataReader = AICommand.ExecuteReader

            While AIDR.Read
                Areq = 1
                AIText.Text = AIDR("Request")
NEWREQ:
                Dreq = InStr(Areq, AIText.Text, " ")
                If Dreq > Areq Then
                    If Areq = 1 Then
                        AIText.SelectionStart = 0
                        Breq = Dreq - Areq
                    Else
                        AIText.SelectionStart = Areq - 1
                        Breq = Dreq - Areq
                    End If
                    Areq = Dreq + 1
                Else
                    If Areq = 1 Then
                        AIText.SelectionStart = 0
                    Else
                        AIText.SelectionStart = Areq - 1
                    End If
                    AIText.SelectionLength = Len(AIText.Text)
                    ' No space padding here, unlike SearchLevels: a Request word may sit inside a
                    ' longer input word.
                    If InStr(UCase(Trim(Text2.Text)), UCase(Trim(AIText.SelectedText)), vbTextCompare) Then
                        SuccessToFind = True
                        CurRec = AIDR("ID")
                    End If
                    If SuccessToFind = True Then
                        AIConn.Close()
                        Exit Sub
                    Else
                        Continue While
                    End If
                End If
                AIText.SelectionLength = Breq
                If InStr(UCase(Trim(Text2.Text)), UCase(Trim(AIText.SelectedText)), vbTextCompare) Then GoTo NEWREQ
                If Trim(AIText.SelectedText) = "" Then
                    AIConn.Close()
                    Exit Sub
                End If
            End While
            AIConn.Close()

        Catch ex As Exception
            AIConn.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Segment search like SearchLevels2, but a row matches when one of its "**"-separated phrases
    ''' occurs in the input as whole words rather than equalling it: "WHO ARE YOU**YOUR NAME"
    ''' matches "tell me your name please". Matrix1 uses it for the S_ files when TheLastSearch is
    ''' set and for the FinalAM_ARE files, Learn.Dat and OneWord.Dat.
    ''' </summary>
    Public Sub SearchLevels4()
        Try

            AIConn.Open()
            AICommand.CommandText = "SELECT * FROM AI_Base"
            AICommand.Connection = AIConn
            Dim AIDR As OleDb.OleDbDataReader = AICommand.ExecuteReader

            While AIDR.Read
                Areq = 1
                AIText.Text = AIDR("Request")
                Do While True
                    Dreq = InStr(Areq, AIText.Text, "**")
                    If Dreq > Areq Then
                        If Areq = 1 Then
                            AIText.SelectionStart = 0
                            Breq = Dreq - Areq + 1
                        Else
                            AIText.SelectionStart = Areq
                            Breq = Dreq - Areq
                        End If
                        Areq = Dreq + 1
                    Else
                        If Areq = 1 Then Areq = 0
                        AIText.Select(Areq, Len(AIText.Text))
                        ' Both sides are padded with spaces, so a phrase matches only on word
                        ' boundaries: "YOUR NAME" is found in " TELL ME YOUR NAME " but not inside
                        ' "YOUR NAMES".
                        If InStr(" " & UCase(Trim(Text2.Text)) & " ", " " & UCase(Trim(AIText.SelectedText)) & " ", vbTextCompare) Then
                            SuccessToFind = True
                            CurRec = AIDR("ID")
                        End If
                        If SuccessToFind = True Then
                            AIConn.Close()
                            Exit Sub
                        Else
                            Exit Do
                        End If
                    End If
                    AIText.SelectionLength = Breq - 1
                    If Trim(AIText.SelectedText) = "" Then
                        AIConn.Close()
                        Exit Sub
                    End If
                    If InStr(" " & UCase(Trim(Text2.Text)) & " ", " " & UCase(Trim(AIText.SelectedText)) & " ", vbTextCompare) Then
                        SuccessToFind = True
                        CurRec = AIDR("ID")
                        AIConn.Close()
                        Exit Sub
                    End If
                Loop
            End While
            AIConn.Close()

        Catch ex As Exception
            AIConn.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on tags in the reply already in Text1: &lt;AM&gt; or &lt;AMNOT&gt; runs the
    ''' statement form, &lt;AM?&gt; or &lt;AMNOT?&gt; the question form, and both run when both
    ''' kinds of tag are present.
    ''' </summary>
    Public Sub YOUAREareyou()
        If InStr(Text1.Text, "<AM>") Or InStr(Text1.Text, "<AMNOT>") Then YOU_ARE()
        If InStr(Text1.Text, "<AM?>") Or InStr(Text1.Text, "<AMNOT?>") Then YOU_ARE_QES()
    End Sub

#Region "They Convert> Areyou"

    ''' <summary>
    ''' Rewrites Text2 in place, swapping first- and second-person words (MY and YOUR, MYSELF and
    ''' YOURSELF, ME and YOU and so on) so a reply can quote them back; the rewritten text stays in
    ''' Text2 for the rest of the turn. The patterns are upper-case and these Regex.Replace calls
    ''' are case-sensitive, so only upper-case words are swapped.
    ''' </summary>
    Private Sub PronounsConvert()

        ' Padding lets the space-bounded patterns match a word at the very start or end of the
        ' input.
        Text2.Text = " " & Text2.Text & " "

        ' Each pair is switched in one direction only, chosen by which form the input holds;
        ' replacing A with B and then B with A would turn every occurrence into A.
        If InStr(Text2.Text, " YOURSELVES ") Then
            Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " YOURSELVES ", " OURSELVES ")
        Else
            Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " OURSELVES ", " YOURSELVES ")
        End If
        Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " OURSELVES ", " YOURSELVES ")

        If InStr(Text2.Text, " YOURSELF") Then
            Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " YOURSELF ", " MYSELF ")
        Else
            Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " MYSELF ", " YOURSELF ")
        End If

        ' With MY present, MY and OUR become YOUR and YOUR is left alone; otherwise YOURS, or OURS
        ' and MINE, are swapped and YOUR becomes MY. "I LIKE MY CAT" becomes "I LIKE YOUR CAT".
        If InStr(Text2.Text, " MY ") Then
            Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " MY ", " YOUR ")
            Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " OUR ", " YOUR ")
        Else
            If InStr(Text2.Text, " YOURS ") Then
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " YOURS ", " MINE ")
            Else
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " OURS ", " YOURS ")
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " MINE ", " YOURS ")
            End If
            Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " YOUR ", " MY ")
        End If

        ' ME becomes YOU, except when the input holds YOU without YOU ARE and the reply has an
        ' <AM> tag; then YOU becomes ME for the statement form to quote.
        If InStr(Text2.Text, " YOU ARE ") Then
            Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " ME ", " YOU ")
        Else
            If InStr(Text2.Text, " YOU ") And InStr(Text1.Text, "<AM>") Then
                If InStr(Text2.Text, " YOUR ") Then Exit Sub
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " YOU ", " ME ")
            Else
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " ME ", " YOU ")
            End If
        End If

        ' Removes the padding added at the start.
        Text2.Text = Trim(Text2.Text)

    End Sub

#End Region

#Region "You Are > Areyou XTRACT"

#Region "You Are"

    ''' <summary>
    ''' Fills the &lt;AM&gt; tag of a statement reply with the word that follows the first verb
    ''' found in the input. Verbs are tried in a fixed list order, not by position in the sentence,
    ''' and Convert_AM only fills the tag while SpecOP is AM_ARE; after a fill ConvertExtras adds
    ''' words that follow small words such as THE or WITH. "I AM HAPPY TODAY" puts "HAPPY " in place
    ''' of &lt;AM&gt;.
    ''' </summary>
    Public Sub YOU_ARE()
        If Not PlugProtect = "PLUGIN_KEY_PLACEHOLDER" Then
        Else

            ' PronounsConvert runs first, so the word copied into the reply already has its
            ' pronouns swapped.
            AMfound = False : PronounsConvert()

            ' 0 for single words: the space search starts on the verb itself and finds the space
            ' right after it.
            SlctLen1 = 0
            SrchFor1 = "AM" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "ARE" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "I'M" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "WILL" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "WOULD" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "CAN" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "COULD" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "SHALL" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "SHOULD" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "MAY" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "MIGHT" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "HAVE TO" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "HAD TO" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "MUST" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "HAVE" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "HAS" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "HAD" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "DOES" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "DO" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "IS" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "SHE'S" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "HE'S" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "WAS" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "WERE" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            ' 3 for two-word phrases with a two-letter first word: the search starts on the last
            ' word, past the inner space, as in "AM I" where the position plus 3 is the I.
            SlctLen1 = 3
            SrchFor1 = "AM I" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "IS SHE" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "IS HE" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "IS IT" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            ' 4 for phrases whose first word is ARE: the position plus 4 is the start of YOU, THEY
            ' or WE.
            SlctLen1 = 4
            SrchFor1 = "ARE YOU" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "ARE THEY" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "ARE WE" : Convert_AM()
            If AMfound = True Then GoTo ExtraConv

            ' No verb found: the reply keeps its tag.
            Exit Sub

ExtraConv:
            ConvertExtras()


            ' Clears the follow-up marker once the tag has been filled.
            SpecOP = "-"

        End If

    End Sub

#End Region

#Region "Extras"

    ''' <summary>
    ''' Adds to the reply the word that follows each listed small word in the input, each inserted
    ''' at DEFNO, just after the filled tag; DEFNO is not moved, so a later insertion lands in front
    ''' of an earlier one. In the lookup modes each hit also replaces the extracted name, so for
    ''' "COLOR OF THE SKY" the name first taken as "THE " becomes "SKY".
    ''' </summary>
    Public Sub ConvertExtras()

        ' Clears the found flag of the current mode, so the next request in that mode starts with
        ' it false.
        If SpecOP = "AM_ARE" Then AMfound = False
        If SpecOP = "COLORS" Then CLfound = False
        If SpecOP = "OPPOSITES" Then OPSTfound = False
        If SpecOP = "CAPITALS" Then CAPfound = False
        If SpecOP = "COUNTRIES" Then COUNfound = False

        ' SlctLen1 is the padded word's length minus one, so AMRE's space search starts on its
        ' trailing space: " A " is 3 long and gets 2.
        SlctLen1 = 2
        SrchFor1 = " A " : Convert_AM_EXT()

        SlctLen1 = 3
        SrchFor1 = " IN " : Convert_AM_EXT()
        SrchFor1 = " ON " : Convert_AM_EXT()
        SrchFor1 = " AS " : Convert_AM_EXT()
        SrchFor1 = " AN " : Convert_AM_EXT()
        SrchFor1 = " MY " : Convert_AM_EXT()
        SrchFor1 = " BE " : Convert_AM_EXT()

        SlctLen1 = 4
        SrchFor1 = " THE " : Convert_AM_EXT()
        SrchFor1 = " OUR " : Convert_AM_EXT()

        SlctLen1 = 5
        SrchFor1 = " FROM " : Convert_AM_EXT()
        SrchFor1 = " WITH " : Convert_AM_EXT()
        SrchFor1 = " OVER " : Convert_AM_EXT()
        SrchFor1 = " YOUR " : Convert_AM_EXT()
        SrchFor1 = " VERY " : Convert_AM_EXT()

        SlctLen1 = 6
        SrchFor1 = " BEING " : Convert_AM_EXT()

        SlctLen1 = 7
        SrchFor1 = " BESIDE " : Convert_AM_EXT()

    End Sub

#End Region

#End Region

#Region "Are You > Areyou XTRACT"

#Region "Are You"

    ''' <summary>
    ''' Question form: fills &lt;AM?&gt; with the word after the first pronoun of the list found in
    ''' Text2. The tests are case-sensitive substrings, and HE is also found inside words such as
    ''' THE. Unlike YOU_ARE, control reaches ConvertExtras even when no pronoun was found.
    ''' </summary>
    Public Sub YOU_ARE_QES()

        If Not PlugProtect = "PLUGIN_KEY_PLACEHOLDER" Then
        Else

            AMfound = False : PronounsConvert()

            SlctLen1 = 0
            SrchFor1 = "SHE" : Convert_AMQ()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "HE" : Convert_AMQ()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "THEY" : Convert_AMQ()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "WE" : Convert_AMQ()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "YOU" : Convert_AMQ()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "IT" : Convert_AMQ()
            If AMfound = True Then GoTo ExtraConv

            SrchFor1 = "I" : Convert_AMQ()
            If AMfound = True Then GoTo ExtraConv

ExtraConv:
            ConvertExtras()

            Exit Sub

        End If

    End Sub

#End Region

#End Region

#Region "You Are / Are You Play"

    ''' <summary>
    ''' Selects in Text2 the word after phrase O, leaving it as Text2.SelectedText for the caller;
    ''' the return value carries nothing. With O "AM" and N 0 in "I AM HAPPY TODAY", O is at 3, the
    ''' space after it at 5 and the next space at 11, and Select(5, 6) picks "HAPPY " with its
    ''' trailing space. Only the first occurrence of O is used.
    ''' </summary>
    Public Function AMRE(ByVal N As Integer, ByVal O As String)

        Dim AM As Integer = InStr(Text2.Text, O)
        Dim AMSP As Integer = InStr(AM + N, Text2.Text, " ")

        ' In the lookup modes, with no space after the phrase, the routine returns without
        ' changing the selection in Text2.
        If SpecOP = "COLORS" And AMSP = 0 Then Exit Function
        If SpecOP = "OPPOSITES" And AMSP = 0 Then Exit Function
        If SpecOP = "CAPITALS" And AMSP = 0 Then Exit Function
        If SpecOP = "COUNTRIES" And AMSP = 0 Then Exit Function

        Dim AMSP2 As Integer = InStr(AMSP + 1, Text2.Text, " ")
        ' The word is the last one, so the selection runs to the end. Select's 0-based start AMSP
        ' is the character after the space, so the length AMSP2 - AMSP reaches through the
        ' following space or to the end of the text.
        If AMSP2 = 0 Then AMSP2 = Len(Text2.Text)

        Text2.Select(AMSP, AMSP2 - AMSP)

        Return Nothing

    End Function

#Region "They Convert >> Areyou"

    ''' <summary>
    ''' Finds SrchFor1 in the upper-cased input, selects the word after it through AMRE, and puts it
    ''' into the reply: in AM_ARE mode in place of &lt;AM&gt;, in the lookup modes in place of
    ''' &lt;CT&gt;, also keeping it as the name to look up. With any other SpecOP it only selects.
    ''' When the tag is absent from Text1 the found flag stays false.
    ''' </summary>
    Public Sub Convert_AM()

        If InStr(UCase(Text2.Text), SrchFor1) Then

            AMRE(SlctLen1, SrchFor1)

            If SpecOP = "AM_ARE" Then

                Dim AMFUL As Integer = InStr(Text1.Text, "<AM>")
                ' AMFUL - 1 is the 0-based tag start, so adding the inserted length gives the
                ' position right after it. For "SO YOU ARE <AM>!" with "HAPPY " inserted, AMFUL is
                ' 12 and DEFNO is 17, the "!".
                DEFNO = AMFUL - 1 + Len(Text2.SelectedText)
                If AMFUL = 0 Then Exit Sub
                Text1.Select(AMFUL - 1, 4)
                Text1.SelectedText = Text2.SelectedText
                AMfound = True

            ElseIf SpecOP = "COLORS" Or SpecOP = "OPPOSITES" Or SpecOP = "CAPITALS" Or SpecOP = "COUNTRIES" Then

                ' The lookup modes share the <CT> tag; in CAPITALS mode the word goes to Country,
                ' which CapitalSearch2 looks up, and in COUNTRIES mode to Capital, which
                ' CountrySearch2 looks up.
                Dim AMFUL As Integer = InStr(Text1.Text, "<CT>")
                DEFNO = AMFUL - 1 + Len(Text2.SelectedText)
                If AMFUL = 0 Then Exit Sub
                Text1.Select(AMFUL - 1, 4)
                Text1.SelectedText = Text2.SelectedText

                If SpecOP = "COLORS" Then
                    Thing_Colored = Text2.SelectedText
                    CLfound = True
                End If

                If SpecOP = "OPPOSITES" Then
                    Thing_Opposited = Text2.SelectedText
                    OPSTfound = True
                End If

                If SpecOP = "CAPITALS" Then
                    Country = Text2.SelectedText
                    CAPfound = True
                End If

                If SpecOP = "COUNTRIES" Then
                    Capital = Text2.SelectedText
                    COUNfound = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Question counterpart of Convert_AM: fills the five-character &lt;AM?&gt; tag without any
    ''' SpecOP check, and tests Text2 as it stands rather than upper-cased.
    ''' </summary>
    Public Sub Convert_AMQ()
        If InStr(Text2.Text, SrchFor1) Then
            AMRE(SlctLen1, SrchFor1)
            Dim AMFUL As Integer = InStr(Text1.Text, "<AM?>")
            DEFNO = AMFUL - 1 + Len(Text2.SelectedText)
            If AMFUL = 0 Then Exit Sub
            Text1.Select(AMFUL - 1, 5)
            Text1.SelectedText = Text2.SelectedText
            AMfound = True
        End If
    End Sub

#End Region

#Region "Extras"

    ''' <summary>
    ''' Inserts the word after SrchFor1 into the reply at DEFNO: the one character there is selected
    ''' and replaced by the word, a space and that same character, so the character ends up after
    ''' the inserted word.
    ''' </summary>
    Public Sub Convert_AM_EXT()
        If InStr(Text2.Text, SrchFor1) Then

            AMRE(SlctLen1, SrchFor1)

            Text1.Select(DEFNO, 1)
            ' In the lookup modes each hit replaces the name, so the last small word of the list
            ' that is found decides the name looked up.
            If SpecOP = "COLORS" Then Thing_Colored = Text2.SelectedText
            If SpecOP = "OPPOSITES" Then Thing_Opposited = Text2.SelectedText
            If SpecOP = "CAPITALS" Then Country = Text2.SelectedText
            If SpecOP = "COUNTRIES" Then Capital = Text2.SelectedText
            Text1.SelectedText = Text2.SelectedText & " " & Text1.SelectedText
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Resolves the &lt;N&gt; tag in the reply. With RoboName "???" the tag is dropped together
    ''' with an adjacent comma; otherwise FirstName goes to the front when SuccessTellBef is set, or
    ''' in place of the tag when it is not.
    ''' </summary>
    Public Sub CallName()
        If Trim(RoboName) = "???" Then
            ' The comma forms are removed before the bare tag so no stray comma is left: "HELLO,
            ' <N>" becomes "HELLO".
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, ", <N>", "")
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, ",<N>", "")
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<N>,", "")
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<N> ,", "")
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<N>", "")
        Else
            If Not Trim(RoboName) = "???" And SuccessTellBef = True And InStr(Text1.Text, "<N>") Then
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, ", <N>", "")
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, ",<N>", "")
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<N>,", "")
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<N> ,", "")
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<N>", "")
                ' For example "OK <N>" becomes "OK " and then FirstName, a comma, a space and "OK
                ' ".
                Text1.Text = FirstName & ", " & Text1.Text
            ElseIf Not Trim(RoboName) = "???" And SuccessTellBef = False And InStr(Text1.Text, "<N>") Then
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<N>", FirstName)
            End If

        End If

    End Sub

#End Region

#Region "Telling Before"

#Region "Declarations"

    ''' <summary>
    ''' Record buffer for TellBef.DAT, read by FileGet and written by FilePut.
    ''' </summary>
    Public TellBefore_SHEAT As TellBefore

    Public Structure TellBefore
        ''' <summary>
        ''' One fixed 100-character field per record, which gives the file its fixed record length
        ''' for random access.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=100), VBFixedString(100)> Public Respond As String
    End Structure

#End Region

#Region "Telling Before / Before After"

    ''' <summary>
    ''' TBFILE is the file number from FreeFile, TBRECORDLEN the record size, TBCURRENTRECORD the
    ''' record FilePut writes, and TBLASTRECORD the record count.
    ''' </summary>
    Public TBFILE As Short
    Public TBRECORDLEN As Integer
    Public TBCURRENTRECORD As Integer
    Public TBLASTRECORD As Integer
    ''' <summary>
    ''' PreTell counts repeat hits and picks which list of prefixes applies; SecPreTell and
    ''' SecPreTell2 rotate through the phrases of each list.
    ''' </summary>
    Public PreTell As Integer
    Public SecPreTell As Integer
    Public SecPreTell2 As Integer
    ''' <summary>
    ''' SuccessTellBef records that the input matched a stored one and also changes how CallName
    ''' places the name; SuccessTellBef2 suppresses one TellingBefore check.
    ''' </summary>
    Public SuccessTellBef As Boolean = False
    Public SuccessTellBef2 As Boolean = False

    ''' <summary>
    ''' Writes the trimmed input to record TBCURRENTRECORD. NewTellBef first points that past the
    ''' old last record, so the pair appends a new record; after a TellingBefore hit it points at
    ''' the matched record instead.
    ''' </summary>
    Public Sub SaveCurrentTellBef()
        TellBefore_SHEAT.Respond = Trim(Text2.Text)
        FilePut(TBFILE, TellBefore_SHEAT, TBCURRENTRECORD) ' save all the data on the file
    End Sub

    ''' <summary>
    ''' Checks whether the input was stored before and, on a hit, prefixes the reply in Text1 with a
    ''' repeat notice. PreTell goes 1, 2 and back to 0, so hits alternate between two lists: first
    ''' "I TOLD YOU BEFORE THAT", then "I'M BORED FROM SAYING", then the second phrase of the first
    ''' list, then the second of the other, each list cycling on its own counter.
    ''' </summary>
    Public Sub TellingBefore()

        ' A set SuccessTellBef2 makes this call only clear it, skipping the check once.
        If SuccessTellBef2 = True Then
            SuccessTellBef2 = False
            Exit Sub
        End If

        ' TBCURRENTRECORD is the loop variable, so after a hit it stays on the matching record and
        ' after a full pass it is TBLASTRECORD + 1.
        For TBCURRENTRECORD = 1 To TBLASTRECORD 'search into texts till find the same received respond
            FileGet(TBFILE, TellBefore_SHEAT, TBCURRENTRECORD)
            If UCase(Trim(Text2.Text)) = UCase(Trim(TellBefore_SHEAT.Respond)) Then
                PreTell = PreTell + 1
                SuccessTellBef = True
                Exit For
            End If
        Next
        If Not SuccessTellBef = True Then
            Exit Sub
        End If
        If PreTell = 1 Then
            If SecPreTell = 0 Then
                Text1.Text = "I TOLD YOU BEFORE THAT " & Text1.Text
                PreTell = 1
                SecPreTell = SecPreTell + 1
                Exit Sub
            End If
            If SecPreTell = 1 Then
                Text1.Text = "FOR THE SECOUND TIME I TOLD YOU THAT " & Text1.Text
                PreTell = 1
                SecPreTell = SecPreTell + 1
                Exit Sub
            End If
            If SecPreTell = 2 Then
                Text1.Text = "I THINK WE WERE TALKING ABOUT THIS SUBJECT AND MY OPINION IS THAT " & Text1.Text
                PreTell = 1
                SecPreTell = SecPreTell + 1
                Exit Sub
            End If
            If SecPreTell = 3 Then
                Text1.Text = "I HAD DISCUSSED THIS SITUATION AND SAID THAT " & Text1.Text
                PreTell = 1
                SecPreTell = 0
                Exit Sub
            End If
        End If
        If PreTell = 2 Then
            If SecPreTell2 = 0 Then
                Text1.Text = "I'M BORED FROM SAYING " & Text1.Text
                PreTell = 0
                SecPreTell2 = SecPreTell2 + 1
                Exit Sub
            End If
            If SecPreTell2 = 1 Then
                Text1.Text = "DID YOU FORGET THAT I TOLD YOU THAT " & Text1.Text
                PreTell = 0
                SecPreTell2 = 0
                Exit Sub
            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Opens TellBef.DAT for random access and sets the record count; it must run before
    ''' TellingBefore, SaveCurrentTellBef or NewTellBef. The path is relative, so the file is taken
    ''' from the current directory, not from DPath.
    ''' </summary>
    Public Sub TellBefLoad()
        ' Len of the structure gives the size of its fixed-length field, used as the record
        ' length.
        TBRECORDLEN = Len(TellBefore_SHEAT)
        TBFILE = CShort(FreeFile())                    ' Get unused file number.
        FileOpen(TBFILE, "TellBef.DAT", OpenMode.Random, , , TBRECORDLEN)
        TBCURRENTRECORD = 1
        ' File length divided by record length: a file holding three records gives 3, an empty
        ' file gives 0.
        TBLASTRECORD = (FileLen("TellBef.DAT") / TBRECORDLEN)
    End Sub

    ''' <summary>
    ''' Reserves a new record after the last one and makes it current, ready for SaveCurrentTellBef.
    ''' </summary>
    Public Sub NewTellBef()
        TBLASTRECORD = TBLASTRECORD + 1
        TBCURRENTRECORD = TBLASTRECORD
    End Sub

#End Region

#End Region

#Region "AutoTalk Loader"

#Region "Automatical Talking"

    Dim ATFPath As String
    ''' <summary>
    ''' Created by ATFLoad and reused by ATFFind, so ATFLoad must run first.
    ''' </summary>
    Dim ATFConn As OleDb.OleDbConnection
    Dim ATFCommand As New OleDb.OleDbCommand
    Dim ATFDR As OleDb.OleDbDataReader
    Dim ATFInsert As New OleDb.OleDbCommand
    ''' <summary>
    ''' Receives the text ATFFind reads.
    ''' </summary>
    Public ATF As String
    ''' <summary>
    ''' Combo box used as an ordered list of AutoTalkDB IDs and as the cursor NextATF moves; its
    ''' Text is the ID ATFFind queries.
    ''' </summary>
    Public WithEvents ATFRecNo As New ComboBox

    ''' <summary>
    ''' Fills ATFRecNo with every ID of AutoTalkDB in AutoTalk.Dat. Any error is ignored by the
    ''' empty Catch, so the list may stay empty.
    ''' </summary>
    Public Sub ATFLoad()
        ATFPath = DPath & "\Data\Dialogue\AutoTalk.Dat"
        Try
            ATFConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & ATFPath & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
            ATFCommand.CommandText = "SELECT ID FROM AutoTalkDB"
            ATFCommand.Connection = ATFConn
            ATFConn.Open()
            ATFRecNo.Items.Clear()
            ATFDR = ATFCommand.ExecuteReader
            While ATFDR.Read
                ATFRecNo.Items.Add(ATFDR("ID"))
            End While
            ATFConn.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads the AutoTalk text of the row whose ID is the combo's current text into ATF; the
    ''' function returns no value, so callers read ATF. With several rows of that ID the last one
    ''' read wins.
    ''' </summary>
    Public Function ATFFind() As String

        Try
            ' CLng(Val(...)) turns the combo text into a whole number, 0 when it has no leading
            ' number, so the statement always compares ID with a number.
            ATFCommand.CommandText = "SELECT * FROM AutoTalkDB WHERE ID=" & CLng(Val(ATFRecNo.Text))
            ATFCommand.Connection = ATFConn
            ATFConn.Open()
            Dim ATFDR As OleDb.OleDbDataReader = ATFCommand.ExecuteReader
            While ATFDR.Read
                ATF = CStr(ATFDR("AutoTalk"))
            End While
            ATFConn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Steps to the next ID and reads its text.
    ''' </summary>
    Public Sub NextATF()

        ' On the last item SelectedIndex is set to -1 so the +1 below gives 0: with three items,
        ' index 2 wraps to 0.
        If ATFRecNo.SelectedIndex + 1 = ATFRecNo.Items.Count Then ATFRecNo.SelectedIndex = -1
        ATFRecNo.SelectedIndex = ATFRecNo.SelectedIndex + 1
        ATFFind()

    End Sub

#End Region

#End Region

#Region "TipsDB"

    Dim TFPath As String
    Dim TFConn As OleDb.OleDbConnection
    Dim TFCommand As New OleDb.OleDbCommand
    Dim TFDR As OleDb.OleDbDataReader
    Dim TFInsert As New OleDb.OleDbCommand
    Public TF As String
    Public WithEvents TFRecNo As New ComboBox

    ''' <summary>
    ''' Tips counterpart of ATFLoad: fills TFRecNo with the IDs of TipsDB in Tips.Dat, ignoring any
    ''' error, and creates TFConn for TFFind.
    ''' </summary>
    Public Sub TFLoad()
        TFPath = DPath & "\Data\Dialogue\Tips.Dat"
        Try
            TFConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & TFPath & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
            TFCommand.CommandText = "SELECT ID FROM TipsDB"
            TFCommand.Connection = TFConn
            TFConn.Open()
            TFRecNo.Items.Clear()
            TFDR = TFCommand.ExecuteReader
            While TFDR.Read
                TFRecNo.Items.Add(TFDR("ID"))
            End While
            TFConn.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads the Tips text of the row whose ID is TFRecNo's text into TF; callers read TF, since
    ''' nothing is returned.
    ''' </summary>
    Public Function TFFind() As String

        Try

            TFCommand.CommandText = "SELECT * FROM TipsDB WHERE ID=" & CLng(Val(TFRecNo.Text))
            TFCommand.Connection = TFConn
            TFConn.Open()
            Dim TFDR As OleDb.OleDbDataReader = TFCommand.ExecuteReader
            While TFDR.Read
                TF = CStr(TFDR("Tips"))
            End While
            TFConn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Moves TFRecNo to the next ID, wrapping to the first after the last, and reads that tip.
    ''' </summary>
    Public Sub NextTF()

        If TFRecNo.SelectedIndex + 1 = TFRecNo.Items.Count Then TFRecNo.SelectedIndex = -1
        TFRecNo.SelectedIndex = TFRecNo.SelectedIndex + 1
        TFFind()

    End Sub

#End Region

#Region "Math"

    ''' <summary>
    ''' MathEngine's working state: M_a counts characters read, M_f collects the digits of the
    ''' current number, M_o holds the operator waiting to be applied.
    ''' </summary>
    Private M_a As Integer
    Private M_f, M_o As String
    Dim MathText As New System.Windows.Forms.TextBox
    ''' <summary>
    ''' MathReq is the expression as read, digits and operators only; MathRes is the running result
    ''' kept as a string.
    ''' </summary>
    Private MathReq, MathRes As String
    ''' <summary>
    ''' True once the first operator has been read; from then on each operator first applies the
    ''' pending one.
    ''' </summary>
    Public SecNo As Boolean
    ''' <summary>
    ''' MathLoc is set by MathEngineLoc and MathCheck by a completed MathEngine pass; Matrix1 reads
    ''' both.
    ''' </summary>
    Private MathLoc As Boolean = False
    Private MathCheck As Boolean = False

    ''' <summary>
    ''' A digit anywhere, or a number word as a whole word, counts. Each input is judged anew.
    ''' </summary>
    Private Sub MathEngineLoc()
        MathLoc = False : MathCheck = False
        ' Or on these mixed Boolean and InStr results is evaluated in full, not short-circuited,
        ' and the If is true when any part is nonzero.
        If _
        System.Text.RegularExpressions.Regex.IsMatch(Text2.Text, "[0-9]") Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " ZERO ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " ONE ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " TWO ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " THREE ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " FOUR ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " FIVE ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " SIX ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " SEVEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " EIGHT ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " NINE ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " TEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " ELEVEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " TWELVE ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " THIRTEEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " FOURTEEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " FIFTEEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " SIXTEEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " SEVENTEEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " EIGHTEEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " NINETEEN ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " TWENTY ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " THIRTY ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " FORTY ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " FIFTY ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " SIXTY ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " SEVENTY ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " EIGHTY ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " NINETY ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " HUNDRED ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " THOUSAND ", vbTextCompare) Or _
        InStr(" " & UCase(Trim(Text2.Text)) & " ", " MILLION ", vbTextCompare) _
        Then
            MathLoc = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters: TIMES is replaced before TIME, otherwise TIMES would become "*S", and the teen
    ''' and tens words before the units, otherwise SIXTEEN would become "6TEEN". Each pass
    ''' upper-cases first, so mixed-case input is converted too. These are plain substring matches
    ''' and also fire inside longer words.
    ''' </summary>
    Public Sub MathWordConv()
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "PLUS", "+")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "MINUS", "-")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "MULTIPLY", "*")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "TIMES", "*")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "TIME", "*")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "DIVIDE", "/")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "POWER", "^")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "TEN", "10")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "ELEVEN", "11")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "TWELVE", "12")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "THIRTEEN", "13")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "FOURTEEN", "14")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "FIFTEEN", "15")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "SIXTEEN", "16")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "SEVENTEEN", "17")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "EIGHTEEN", "18")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "NINETEEN", "19")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "TWENTY", "20")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "THIRTY", "30")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "FORTY", "40")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "FIFTY", "50")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "SIXTY", "60")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "SEVENTY", "70")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "EIGHTY", "80")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "NINETY", "90")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "ZERO", "0")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "ONE", "1")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "TWO", "2")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "THREE", "3")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "FOUR", "4")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "FIVE", "5")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "SIX", "6")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "SEVEN", "7")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "EIGHT", "8")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "NINE", "9")
        ' HUNDRED, THOUSAND and MILLION become plain digits, not multipliers, and MathEngine joins
        ' digits across spaces, so "TWO HUNDRED" becomes "2 100" and is read as 2100.
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "HUNDRED", "100")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "THOUSAND", "1000")
        MathText.Text = System.Text.RegularExpressions.Regex.Replace(UCase(MathText.Text), "MILLION", "1000000")
    End Sub

    ''' <summary>
    ''' Applies the pending operator M_o to the running result and the current number. Evaluation is
    ''' strictly left to right with no precedence: "2+3*4" gives 5 at the *, then 20. Division is
    ''' floating-point, so "7/2" gives 3.5.
    ''' </summary>
    Public Sub MathConv()
        If M_o = "+" Then MathRes = Val(MathRes) + Int(M_f)
        If M_o = "-" Then MathRes = Val(MathRes) - Int(M_f)
        If M_o = "*" Or M_o = "X" Then MathRes = Val(MathRes) * Int(M_f)
        If M_o = "/" Then MathRes = Val(MathRes) / Int(M_f)
        If M_o = "^" Then MathRes = Val(MathRes) ^ Int(M_f)
    End Sub

    ''' <summary>
    ''' Reads the converted input left to right. Digits build the current number; the first operator
    ''' stores the number before it in MathRes; each later operator first applies the pending one, and
    ''' the last runs once the last character is reached. "12 PLUS 5" becomes "12 + 5", giving
    ''' MathReq "12+5" and MathRes "17". An exception, such as an operator with no number on one
    ''' side, ends the pass without setting SpecOP or MathCheck.
    ''' </summary>
    Public Sub MathEngine()
        Dim Character As Char
        Try
LoopMath:
            MathReq = ""
            ' Works on a copy of the input in MathText, so the word conversion leaves Text2
            ' unchanged.
            MathText.Text = Text2.Text
            MathWordConv()
            M_f = ""
            M_o = ""
            M_a = 0
            MathRes = ""
            SecNo = False
            For Each Character In MathText.Text
                M_a = M_a + 1
                ' Digits append to the current number even across spaces or other characters that
                ' are not operators.
                If Char.IsDigit(Character) Then
                    M_f = M_f & Character.ToString
                    MathReq = MathReq & Character.ToString
                Else
                    ' MathReq keeps only digits and operators, so "WHAT IS 2 + 3" is recorded as
                    ' "2+3".
                    If Character.ToString = "+" Or Character.ToString = "-" Or Character.ToString = "*" Or Character.ToString = "/" Or Character.ToString = "^" Then
                        MathReq = MathReq & Character.ToString
                    End If
                    If SecNo = True Then
                        If Character.ToString = "+" Or Character.ToString = "-" Or Character.ToString = "*" Or Character.ToString = "/" Or Character.ToString = "^" Then
                            MathConv()
                            M_o = Character.ToString
                            M_f = ""
                        Else

                        End If
                    Else
                        If Character.ToString = "+" Or Character.ToString = "-" Or Character.ToString = "*" Or Character.ToString = "/" Or Character.ToString = "^" Then
                            M_o = Character.ToString
                            ' The first operator stores the number before it as the starting
                            ' result.
                            MathRes = Int(M_f)
                            M_f = ""
                            SecNo = True
                        Else

                        End If
                    End If
                End If
2:
                ' After the last character the pending operator is applied once more, to the final
                ' number.
                If M_a = Len(MathText.Text) And SecNo = True Then MathConv()
            Next
            ' Reached only when the whole pass ran without an exception.
            SpecOP = "MATH"
            MathCheck = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills &lt;MREQ&gt; and &lt;MRES&gt; in the reply with the expression and the result; each
    ''' replacement also upper-cases the reply.
    ''' </summary>
    Public Sub MathResult()
        Text1.Text = System.Text.RegularExpressions.Regex.Replace(UCase(Text1.Text), "<MREQ>", MathReq)
        Text1.Text = System.Text.RegularExpressions.Regex.Replace(UCase(Text1.Text), "<MRES>", MathRes)
        SpecOP = "-"
    End Sub

#End Region

#Region "Introduction Engine"

    ''' <summary>
    ''' IntCount is the row count of the table just loaded, IntRecord the 0-based row picked and
    ''' IntColumn the column read; IntroTXT receives the text for the intro, understanding and joke
    ''' routines.
    ''' </summary>
    Private IntCount As Integer
    Private IntColumn As Integer
    Private IntRecord As Integer
    Public IntroTXT As String

    ''' <summary>
    ''' Picks a random intro text. Next(1, 3) returns 1 or 2: with 1 the general column 0 is used,
    ''' otherwise a column chosen by the hour of day.
    ''' </summary>
    Public Sub IntroEngine()
        Dim MyRandom As New Random
        Dim IntColRan As Integer = MyRandom.Next(1, 3)
        IntRowCount()
        If IntColRan = 1 Then
            IntColumn = 0
            IntRecord = MyRandom.Next(0, IntCount) ' get the record number that last -1 is the last of the file
            ShowIntRec()
        Else
            ' Format gives the hour as a string such as "07", which these comparisons convert to a
            ' number: 6–7 picks column 1, 8–11 column 2, 12–17 column 3, 18–23 and 0 column 4, and
            ' 1–5 column 5.
            If Format(Now(), "HH") >= 6 And Format(Now(), "HH") < 8 Then
                IntColumn = 1

            ElseIf Format(Now(), "HH") >= 8 And Format(Now(), "HH") < 12 Then
                IntColumn = 2

            ElseIf Format(Now(), "HH") >= 12 And Format(Now(), "HH") < 18 Then
                IntColumn = 3

            ElseIf Format(Now(), "HH") >= 18 Or Format(Now(), "HH") = 0 Then
                IntColumn = 4

            ElseIf Format(Now(), "HH") >= 1 And Format(Now(), "HH") < 6 Then
                IntColumn = 5
            End If
            ' Next(0, IntCount) excludes IntCount, so the index is a valid 0-based row whenever
            ' the table has rows.
            IntRecord = MyRandom.Next(0, IntCount)
            ShowIntRec()
        End If

    End Sub

    ''' <summary>
    ''' Loads the whole Intro.Dat table only to count its rows.
    ''' </summary>
    Private Sub IntRowCount()
        Dim myConnection As New OleDbConnection
        Dim myCommand As New OleDbCommand
        Dim myDataAdapter As New OleDbDataAdapter
        Dim mydataTable2 As DataTable
        myDataAdapter.SelectCommand = myCommand
        myCommand.Connection = myConnection
        myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\Intro.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;" ' *DATA* FILE
        myConnection.Open()
        myCommand.CommandText = "SELECT * FROM AI_Base"
        mydataTable2 = New DataTable
        myDataAdapter.Fill(mydataTable2)
        IntCount = mydataTable2.Rows().Count()
        myConnection.Close()
    End Sub

    ''' <summary>
    ''' Loads the table again and reads cell (IntRecord, IntColumn) into IntroTXT; it relies on
    ''' IntRowCount and the picks made in IntroEngine.
    ''' </summary>
    Private Sub ShowIntRec()
        Dim myConnection As New OleDbConnection
        Dim myCommand As New OleDbCommand
        Dim myDataAdapter As New OleDbDataAdapter
        Dim mydataTable2 As DataTable
        myDataAdapter.SelectCommand = myCommand
        myCommand.Connection = myConnection
        myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\Intro.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;" ' *DATA* FILE
        myConnection.Open()
        myCommand.CommandText = "SELECT * FROM AI_Base"
        mydataTable2 = New DataTable
        myDataAdapter.Fill(mydataTable2)
        IntroTXT = CStr(mydataTable2.Rows().Item(IntRecord).Item(IntColumn))
        myConnection.Close()
    End Sub

#End Region

#Region "Learning Engine"

    ''' <summary>
    ''' LRNActive hands Matrix1's turns to LearnEngine; LRNConfirm marks that the reply to learn has
    ''' been given and only the confirmation is awaited.
    ''' </summary>
    Public LRNActive As Boolean = False
    Public LRNConfirm As Boolean = False

    ''' <summary>
    ''' LRNReqFilter holds the keywords of the question to learn and LRNResFilter the reply the user
    ''' gave; SaveLearn writes them as Request and Respond.
    ''' </summary>
    Public LRNReqFilter As String
    Public LRNResFilter As String

    ''' <summary>
    ''' One step of the learning dialogue: after a Learn.Dat match has turned learning on, the next
    ''' input is kept as the reply and confirmation is asked (row 1); YES, OK or SAVE then saves it
    ''' (row 2), NO or DON'T at either step cancels (row 3), and anything else asks again (row 4).
    ''' CurRec selects the LRNdia.Dat row HavRespond reads.
    ''' </summary>
    Public Sub LearnEngine()

        DiaFileTrans = 0
        ' Set so the turn counts as answered; HavRespond reads CurRec through the LRNdia.Dat
        ' connection opened next.
        SuccessToFind = True
        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\LRNdia.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        ' Substring tests, so any input containing NO, such as KNOW, cancels; this check comes
        ' first in both steps.
        If InStr(UCase(Text2.Text), "NO") Or InStr(UCase(Text2.Text), "DON'T") Then
            CurRec = 3
            LRNActive = False
            LRNConfirm = False
        ElseIf LRNConfirm = False Then
            LRNResFilter = UCase(Trim(Text2.Text))
            CurRec = 1
            LRNConfirm = True
        Else
            ' Also substring tests: an input containing OK, such as BOOK, confirms.
            If InStr(UCase(Text2.Text), "YES") Or InStr(UCase(Text2.Text), "OK") Or InStr(UCase(Text2.Text), "SAVE") Then
                SaveLearn()
                CurRec = 2
                LRNActive = False
                LRNConfirm = False
            ElseIf InStr(UCase(Text2.Text), "NO") Or InStr(UCase(Text2.Text), "DON'T") Then
                CurRec = 3
                LRNActive = False
                LRNConfirm = False
            Else
                CurRec = 4
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reduces the input to keywords for the learned Request by removing question words,
    ''' auxiliaries, articles, some pronouns and punctuation: "WHAT IS THE SUN?" becomes "SUN".
    ''' Learned.Dat is searched word by word, so a later input must contain every remaining word to
    ''' get the learned reply.
    ''' </summary>
    Private Sub FilterLearnReq()
        ' Chr(32) is a space; padding both ends lets the space-bounded patterns remove a word at
        ' the start or end.
        LRNReqFilter = Chr(32) & UCase(Trim(Text2.Text)) & Chr(32)
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " WHAT ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " WHO ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " WHERE ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " WHEN ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " WHILE ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " HOW ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " DO ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " DOES ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " DID ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, "'S ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, "'RE ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " AM ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, "'M ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " IS ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " ARE ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " A ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " AN ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " THE ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " HE ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " SHE ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " THEY ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " WE ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " OUR ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " OF ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " OK, ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " OK ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, " I ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, "\?", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, "!", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, "\.", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, ", ", " ")
        LRNReqFilter = System.Text.RegularExpressions.Regex.Replace(LRNReqFilter, ",", " ")
        LRNReqFilter = Trim(LRNReqFilter)
        ' Switches Matrix1 to LearnEngine for the following turns.
        LRNActive = True

    End Sub

    ''' <summary>
    ''' Appends the keywords and reply as a new AI_Base row in Learned.Dat, which Matrix1 searches
    ''' on later turns.
    ''' </summary>
    Public Sub SaveLearn()
        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\Learned.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        AIInsert.CommandText = "Insert Into AI_Base (Request,Respond) Values (?, ?)"
        AIInsert.Parameters.Clear()
        ' The ? markers are filled by position, in the order the parameters are added; a value
        ' that is Nothing is stored as an empty string.
        AIInsert.Parameters.AddWithValue("Request", If(LRNReqFilter, ""))
        AIInsert.Parameters.AddWithValue("Respond", If(LRNResFilter, ""))
        AIInsert.Connection = AIConn
        AIInsert.Connection.Open()
        AIInsert.ExecuteNonQuery()
        AIConn.Close()
        ' LearnEngine had put LRNdia.Dat on AIConn for the reply step and this routine replaced it
        ' for the insert, so AIConn is pointed back at LRNdia.Dat for HavRespond to read row 2.
        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\LRNdia.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
    End Sub

#End Region

#Region "Understanding Engine"

    ''' <summary>
    ''' Picks a random text from column 1 of MSUNDSTND.Dat into IntroTXT and sets DiaFileTrans to 1,
    ''' which lets later turns search Learn.Dat.
    ''' </summary>
    Public Sub UnderStand()
        DiaFileTrans = 1
        Dim MyRandom As New Random

        Dim myConnection As New OleDbConnection
        Dim myCommand As New OleDbCommand
        Dim myDataAdapter As New OleDbDataAdapter
        Dim mydataTable2 As New DataTable
        myDataAdapter.SelectCommand = myCommand
        myCommand.Connection = myConnection
        myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\MSUNDSTND.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;" ' *DATA* FILE
        myConnection.Open()
        myCommand.CommandText = "SELECT * FROM AI_Base"
        myDataAdapter.Fill(mydataTable2)
        IntCount = mydataTable2.Rows().Count()
        myConnection.Close()

        IntRecord = MyRandom.Next(0, IntCount)

        myConnection.Open()
        myCommand.CommandText = "SELECT * FROM AI_Base"
        ' The second Fill adds rows to the same table; IntRecord is below the first count, so it
        ' indexes a row from the first load.
        myDataAdapter.Fill(mydataTable2)
        IntroTXT = CStr(mydataTable2.Rows().Item(IntRecord).Item(1))
        myConnection.Close()
    End Sub

#End Region

#Region "Jokes DB"

    ''' <summary>
    ''' Same random pick as UnderStand, from column 1 of Joke.Dat into IntroTXT, without touching
    ''' DiaFileTrans.
    ''' </summary>
    Public Sub JokeDB()
        Dim MyRandom As New Random

        Dim myConnection As New OleDbConnection
        Dim myCommand As New OleDbCommand
        Dim myDataAdapter As New OleDbDataAdapter
        Dim mydataTable2 As New DataTable
        myDataAdapter.SelectCommand = myCommand
        myCommand.Connection = myConnection
        myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\Joke.Dat" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;" ' *DATA* FILE
        myConnection.Open()
        myCommand.CommandText = "SELECT * FROM AI_Base"
        myDataAdapter.Fill(mydataTable2)
        IntCount = mydataTable2.Rows().Count()
        myConnection.Close()

        IntRecord = MyRandom.Next(0, IntCount)

        myConnection.Open()
        myCommand.CommandText = "SELECT * FROM AI_Base"
        myDataAdapter.Fill(mydataTable2)
        IntroTXT = CStr(mydataTable2.Rows().Item(IntRecord).Item(1))
        myConnection.Close()
    End Sub

#End Region

#Region "Colors"

    ''' <summary>
    ''' Thing_Colored is the name asked about, Color_Thing the stored colour text for it,
    ''' True_Colors up to five single colours split from that text (indices 1 to 5 are used), and
    ''' Color_Equal whether the input names one of them.
    ''' </summary>
    Dim Thing_Colored As String
    Dim Color_Thing As String
    Dim True_Colors(5) As String
    Dim Color_Equal As Boolean
    Dim CLfound As Boolean
    Dim T_CLConn As OleDb.OleDbConnection
    Dim T_CLCommand As New OleDb.OleDbCommand
    Dim T_CLDR As OleDb.OleDbDataReader
    Dim T_CLInsert As New OleDb.OleDbCommand

    ''' <summary>
    ''' Opens T_Colors.DAT and looks up Thing_Colored.
    ''' </summary>
    Private Sub Extract_Color()
        T_CLConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\T_Colors.DAT" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        ColorSearch2()
    End Sub

    ''' <summary>
    ''' Colour follow-up: extracts the thing named in the input, looks up its colour, and fills
    ''' &lt;CL&gt; with it and &lt;CNY&gt; with YES or NO by whether the input names one of the
    ''' colours. If no thing could be extracted, a question replaces the reply.
    ''' </summary>
    Private Sub Coloring()
        Thing_Colored = "" : Color_Thing = ""
        If SuccessToFind = True Then
            Extract_Thing_To_Color()
            Extract_Color()
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CL>", Color_Thing)
            If Color_Equal = True Then
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CNY>", "YES")
            Else
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CNY>", "NO")
            End If
            ' Checked after the tags are filled, so this question replaces the whole reply.
            If Thing_Colored = "" And SuccessToFind = True Then
                Text1.Text = "WHAT IS THE THING YOU WANT TO KNOW ITS COLOR ?"
                Exit Sub
            End If
            ' Upper-cases the inserted names and colours along with the rest of the reply.
            Text1.Text = UCase(Text1.Text)
        Else

        End If
    End Sub

    ''' <summary>
    ''' Splits Color_Thing, upper-cased, into words in True_Colors, reading one character at a time
    ''' through AIText. After a space the scan goes on only past OR or a comma, so "RED OR BLUE"
    ''' gives RED and BLUE; any other character there, or the end of the text, ends it at
    ''' Last_Point. Then any word found as a substring of the upper-cased input sets Color_Equal.
    ''' </summary>
    Private Sub Extract_True_Colors()
        Dim Pos As Integer
        Dim WordNo As Integer
        For WordNo = 1 To 5
            True_Colors(WordNo) = ""
        Next
        Color_Equal = False
        WordNo = 1
        AIText.Text = UCase(Color_Thing)
NewSrch10:
        AIText.Select(Pos, 1)
        If AIText.SelectedText = " " Or AIText.SelectedText = "" Then
            WordNo = WordNo + 1
            Pos = Pos + 1
            AIText.Select(Pos, 1)
            If AIText.SelectedText = "," Then
                Pos = Pos + 2
                GoTo NewSrch10
            ElseIf AIText.SelectedText = "O" Then
                AIText.Select(Pos, 2)
                If AIText.SelectedText = "OR" Then
                    Pos = Pos + 3
                    GoTo NewSrch10
                End If

            End If
        Else
            True_Colors(WordNo) = True_Colors(WordNo) & AIText.SelectedText
            Pos = Pos + 1
            GoTo NewSrch10
        End If

Last_Point:

        ' Stops at the first empty slot, so at most five words are compared.
        For WordNo = 1 To 5
            If True_Colors(WordNo) = "" Then Exit For
            If InStr(UCase(Text2.Text), True_Colors(WordNo)) Then
                Color_Equal = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets Thing_Colored from the input in COLORS mode. SlctLen1 is each phrase's length, so AMRE
    ''' starts on the space after the phrase. For "WHAT IS THE COLOR OF THE SKY", " THE COLOR "
    ''' becomes " COLOR ", "COLOR OF" matches and yields "THE ", and ConvertExtras then replaces it
    ''' with "SKY", the word after " THE ".
    ''' </summary>
    Private Sub Extract_Thing_To_Color()
        PronounsConvert()
        SpecOP = "COLORS"
        SlctLen1 = 25 : SrchFor1 = "WHICH COLOUR DO YOU THINK" : Convert_AM()
        If CLfound = True Then GoTo ExtraConv
        SlctLen1 = 24 : SrchFor1 = "WHICH COLOR DO YOU THINK" : Convert_AM()
        If CLfound = True Then GoTo ExtraConv
        SlctLen1 = 15 : SrchFor1 = "WHICH COLOUR IS" : Convert_AM()
        If CLfound = True Then GoTo ExtraConv
        SlctLen1 = 14 : SrchFor1 = "WHICH COLOR IS" : Convert_AM()
        If CLfound = True Then GoTo ExtraConv
        SlctLen1 = 10 : SrchFor1 = "COLOUR FOR" : Add_Remove_THE(True) : Convert_AM()
        If CLfound = True Then GoTo ExtraConv
        SlctLen1 = 9 : SrchFor1 = "COLOR FOR" : Add_Remove_THE(True) : Convert_AM()
        If CLfound = True Then GoTo ExtraConv
        SlctLen1 = 9 : SrchFor1 = "COLOUR OF" : Add_Remove_THE(True) : Convert_AM()
        If CLfound = True Then GoTo ExtraConv
        SlctLen1 = 8 : SrchFor1 = "COLOR OF" : Add_Remove_THE(True) : Convert_AM()
        If CLfound = True Then GoTo ExtraConv
ExtraConv:

        ConvertExtras()
        Add_Remove_THE(False)

        SpecOP = "-"
EXT:


    End Sub

    ''' <summary>
    ''' With Remove true, drops THE before the mode's keyword (COLOR or COLOUR, OPPOSITE, or CAPITAL
    ''' and COUNTRY) in Text2; with false, puts THE before every such keyword. The patterns need a
    ''' space on both sides and are case-sensitive.
    ''' </summary>
    Private Sub Add_Remove_THE(ByVal Remove As Boolean)

        If SpecOP = "COLORS" Then
            If Remove = True Then
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " THE COLOR ", " COLOR ")
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " THE COLOUR ", " COLOUR ")
            Else
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " COLOR ", " THE COLOR ")
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " COLOUR ", " THE COLOUR ")
            End If
        ElseIf SpecOP = "OPPOSITES" Then
            If Remove = True Then
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " THE OPPOSITE ", " OPPOSITE ")
            Else
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " OPPOSITE ", " THE OPPOSITE ")
            End If
        ElseIf SpecOP = "CAPITALS" Or SpecOP = "COUNTRIES" Then
            If Remove = True Then
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " THE CAPITAL ", " CAPITAL ")
            Else
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " CAPITAL ", " THE CAPITAL ")
            End If

            If Remove = True Then
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " THE COUNTRY ", " COUNTRY ")
            Else
                Text2.Text = System.Text.RegularExpressions.Regex.Replace(Text2.Text, " COUNTRY ", " THE COUNTRY ")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads every row of T_Colors.DAT and, for each whose The_Thing equals the trimmed name
    ''' ignoring case, takes The_Color and splits it; a later matching row replaces an earlier one.
    ''' With no match the reply is replaced by a message that the thing has no definite colour.
    ''' </summary>
    Private Sub ColorSearch2()
        Try
            T_CLConn.Open()
            T_CLCommand.CommandText = "SELECT The_Thing,The_Color FROM AI_Base"
            T_CLCommand.Connection = T_CLConn
            Dim ColorDR As OleDb.OleDbDataReader = T_CLCommand.ExecuteReader

            While ColorDR.Read
                ' Thing_Colored is trimmed because AMRE's selection may carry a trailing space.
                If UCase(ColorDR("The_Thing")) = UCase(Trim(Thing_Colored)) Then
                    Color_Thing = CStr(ColorDR("The_Color"))
                    Extract_True_Colors()
                End If
            End While
            If Color_Thing = "" Then Text1.Text = "IT DEPENDS ON " & Thing_Colored & " YOU MEAN, MAY BE IT IS RED, BLUE OR ANY OTHER COLOR. I MEAN " & Thing_Colored & " DOESN'T HAVE A DEFINITE COLOR"
            T_CLConn.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "Opposites"

    ''' <summary>
    ''' Opposite counterparts of the colour fields: the word asked about, its stored opposite, the
    ''' split words, and whether the input names one of them.
    ''' </summary>
    Dim Thing_Opposited As String
    Dim Opposite_Thing As String
    Dim True_Opposites(5) As String
    Dim Opposite_Equal As Boolean
    Dim OPSTfound As Boolean
    Dim T_OPSTConn As OleDb.OleDbConnection
    Dim T_OPSTCommand As New OleDb.OleDbCommand
    Dim T_OPSTDR As OleDb.OleDbDataReader
    Dim T_OPSTInsert As New OleDb.OleDbCommand

    Private Sub Extract_Opposite()
        T_OPSTConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\T_Opposites.DAT" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        OppositeSearch2()

    End Sub

    ''' <summary>
    ''' Opposite follow-up, built like Coloring: extracts the word, looks it up in T_Opposites.DAT,
    ''' fills &lt;CL&gt; with the opposite and &lt;CNY&gt; with YES when the input already names it.
    ''' </summary>
    Private Sub Oppositing()

        Thing_Opposited = "" : Opposite_Thing = ""
        If SuccessToFind = True Then
            Extract_Thing_To_Opposite()
            Extract_Opposite()
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CL>", UCase(Opposite_Thing))
            If Opposite_Equal = True Then
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CNY>", "YES")
            Else
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CNY>", "NO")
            End If
            If Thing_Opposited = "" And SuccessToFind = True Then
                Text1.Text = "WHAT IS THE THING YOU WANT TO KNOW ITS OPPOSITE ?"
                Exit Sub
            End If
            Text1.Text = UCase(Text1.Text)
        Else

        End If

    End Sub

    ''' <summary>
    ''' Same splitting and comparison as Extract_True_Colors, on Opposite_Thing into True_Opposites,
    ''' setting Opposite_Equal.
    ''' </summary>
    Private Sub Extract_True_Opposites()
        Dim Pos As Integer
        Dim WordNo As Integer
        For WordNo = 1 To 5
            True_Opposites(WordNo) = ""
        Next
        Opposite_Equal = False
        WordNo = 1
        AIText.Text = UCase(Opposite_Thing)
NewSrch20:
        AIText.Select(Pos, 1)
        If AIText.SelectedText = " " Or AIText.SelectedText = "" Then
            WordNo = WordNo + 1
            Pos = Pos + 1
            AIText.Select(Pos, 1)
            If AIText.SelectedText = "," Then
                Pos = Pos + 2
                GoTo NewSrch20
            ElseIf AIText.SelectedText = "O" Then
                AIText.Select(Pos, 2)
                If AIText.SelectedText = "OR" Then
                    Pos = Pos + 3
                    GoTo NewSrch20
                End If

            End If
        Else
            True_Opposites(WordNo) = True_Opposites(WordNo) & AIText.SelectedText
            Pos = Pos + 1
            GoTo NewSrch20
        End If

Last_Point:

        For WordNo = 1 To 5
            If True_Opposites(WordNo) = "" Then Exit For
            If InStr(UCase(Text2.Text), True_Opposites(WordNo)) Then
                Opposite_Equal = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets Thing_Opposited in OPPOSITES mode by the same phrase scheme as the colour extraction:
    ''' "WHAT IS THE OPPOSITE OF HOT" becomes "WHAT IS OPPOSITE OF HOT", and "OPPOSITE OF" yields
    ''' "HOT".
    ''' </summary>
    Private Sub Extract_Thing_To_Opposite()
        PronounsConvert()
        SpecOP = "OPPOSITES"
        SlctLen1 = 27 : SrchFor1 = "WHICH OPPOSITE DO YOU THINK" : Convert_AM()
        If OPSTfound = True Then GoTo ExtraConv
        SlctLen1 = 17 : SrchFor1 = "WHICH OPPOSITE IS" : Convert_AM()
        If OPSTfound = True Then GoTo ExtraConv
        SlctLen1 = 12 : SrchFor1 = "OPPOSITE FOR" : Add_Remove_THE(True) : Convert_AM()
        If OPSTfound = True Then GoTo ExtraConv
        SlctLen1 = 11 : SrchFor1 = "OPPOSITE OF" : Add_Remove_THE(True) : Convert_AM()
        If OPSTfound = True Then GoTo ExtraConv
ExtraConv:
        ConvertExtras()
        Add_Remove_THE(False)
        SpecOP = "-"
EXT:


    End Sub

    ''' <summary>
    ''' Looks the word up in either column: a match on The_Word gives The_Opposite, and while
    ''' nothing has been found a match on The_Opposite gives The_Word, so one stored pair answers
    ''' both ways. With no row found, Opposite_Grammer tries prefix swaps.
    ''' </summary>
    Private Sub OppositeSearch2()

        Try
            T_OPSTConn.Open()
            T_OPSTCommand.CommandText = "SELECT The_Word,The_Opposite FROM AI_Base"
            T_OPSTCommand.Connection = T_OPSTConn
            Dim OpositeDR As OleDb.OleDbDataReader = T_OPSTCommand.ExecuteReader

            While OpositeDR.Read
                If UCase(OpositeDR("The_Word")) = UCase(Trim(Thing_Opposited)) Then
                    Opposite_Thing = CStr(OpositeDR("The_Opposite"))
                    Extract_True_Opposites()
                End If
                If Opposite_Thing = "" Then
                    If UCase(OpositeDR("The_Opposite")) = UCase(Trim(Thing_Opposited)) Then
                        Opposite_Thing = CStr(OpositeDR("The_Word"))
                        Extract_True_Opposites()
                    End If
                End If
            End While
            If Opposite_Thing = "" Then Opposite_Grammer()
            T_OPSTConn.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds an opposite by swapping a leading prefix, trying the pairs in order and stopping at
    ''' the first that applies: "UPSTAIRS" gives "DOWNSTAIRS" and "ONLINE" gives "OFFLINE". INFRA is
    ''' tried before IN, since IN is its prefix. If none applies, the reply is replaced by a message
    ''' that the opposite is unknown.
    ''' </summary>
    Private Sub Opposite_Grammer()

        AIText.Text = Thing_Opposited

        If Opposite_Thing = "" Then Opposite_Tools("INFRA", "ULTRA") Else Exit Sub
        If Opposite_Thing = "" Then Opposite_Tools("IN", "OUT") Else Exit Sub
        If Opposite_Thing = "" Then Opposite_Tools("UP", "DOWN") Else Exit Sub
        If Opposite_Thing = "" Then Opposite_Tools("LEFT", "RIGHT") Else Exit Sub
        If Opposite_Thing = "" Then Opposite_Tools("ON", "OFF") Else Exit Sub
        If Opposite_Thing = "" Then Opposite_Tools("OVER", "BELOW") Else Exit Sub
        If Opposite_Thing = "" Then Text1.Text = "I THINK I CAN'T KNOW WHAT IS THE OPPOSITE OF " & Thing_Opposited & " AS I'M NOT ENGLISH PROFESSOR I AM JUST A BOT, YEA I KNOW THE OPPOSITE OF BAD IS GOOD, HUGE IS TINY BUT NOT TO THAT FAR LIMIT "

    End Sub

    ''' <summary>
    ''' Compares the first characters of AIText with Tool, then with OppositeTool, ignoring case; on
    ''' a match that prefix is replaced by the other word and the result copied to Opposite_Thing.
    ''' </summary>
    Private Sub Opposite_Tools(ByVal Tool As String, ByVal OppositeTool As String)

        AIText.Select(0, Len(Tool))

        If UCase(AIText.SelectedText) = UCase(Tool) Then
            AIText.SelectedText = OppositeTool
            Opposite_Thing = AIText.Text
        Else
            AIText.Select(0, Len(OppositeTool))
            If UCase(AIText.SelectedText) = UCase(OppositeTool) Then
                AIText.SelectedText = Tool
                Opposite_Thing = AIText.Text
            End If
        End If
    End Sub
#End Region

#Region "Capitals"

    ''' <summary>
    ''' Country and Capital hold the names extracted or looked up; Capital_Equal and Country_Equal
    ''' record whether the input already names the answer; CAPfound and COUNfound are set by
    ''' Convert_AM.
    ''' </summary>
    Dim Country As String
    Dim Capital As String
    Dim Capital_Equal As Boolean
    Dim CAPfound As Boolean
    Dim T_CAPConn As OleDb.OleDbConnection
    Dim T_CAPCommand As New OleDb.OleDbCommand
    Dim T_CAPDR As OleDb.OleDbDataReader
    Dim T_CAPInsert As New OleDb.OleDbCommand
    Dim COUNfound As Boolean
    Dim Country_Equal As Boolean

    Private Sub Extract_Capital()
        T_CAPConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\T_Capitals.DAT" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        CapitalSearch2()

    End Sub

    ''' <summary>
    ''' Capital follow-up: extracts the country from the input, looks up its capital in
    ''' T_Capitals.DAT, then fills &lt;CL&gt; and &lt;CNY&gt; as the colour follow-up does; with no
    ''' country extracted the reply becomes a question.
    ''' </summary>
    Private Sub Capitaling()
        Country = "" : Capital = "" : Capital_Equal = False
        If SuccessToFind = True Then
            Extract_Country()
            Extract_Capital()
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CL>", UCase(Capital))
            If Capital_Equal = True Then
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CNY>", "YES")
            Else
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CNY>", "NO")
            End If
            If Country = "" And SuccessToFind = True Then
                Text1.Text = "WHAT IS THE COUNTRY YOU WANT TO KNOW ITS CAPITAL ?"
                Exit Sub
            End If
            Text1.Text = UCase(Text1.Text)
        Else

        End If
    End Sub

    ''' <summary>
    ''' For "WHAT IS THE CAPITAL OF FRANCE", " THE CAPITAL " becomes " CAPITAL " and "CAPITAL OF"
    ''' yields "FRANCE" as Country.
    ''' </summary>
    Private Sub Extract_Country()
        PronounsConvert() : SpecOP = "CAPITALS"
        SlctLen1 = 26 : SrchFor1 = "WHICH CAPITAL DO YOU THINK" : Add_Remove_THE(True) : Convert_AM()
        If CAPfound = True Then GoTo ExtraConv
        SlctLen1 = 16 : SrchFor1 = "WHICH CAPITAL IS" : Add_Remove_THE(True) : Convert_AM()
        If CAPfound = True Then GoTo ExtraConv
        SlctLen1 = 11 : SrchFor1 = "CAPITAL FOR" : Add_Remove_THE(True) : Convert_AM()
        If CAPfound = True Then GoTo ExtraConv
        SlctLen1 = 10 : SrchFor1 = "CAPITAL OF" : Add_Remove_THE(True) : Convert_AM()
        If CAPfound = True Then GoTo ExtraConv
ExtraConv:
        ConvertExtras()
        Add_Remove_THE(False)
        SpecOP = "-"
EXT:


    End Sub

    ''' <summary>
    ''' Takes The_Capital of the row whose The_Country equals Country ignoring case, and sets
    ''' Capital_Equal when the upper-cased input contains that capital. With no row found the reply
    ''' is replaced by a message that the capital is unknown.
    ''' </summary>
    Private Sub CapitalSearch2()

        Try
            T_CAPConn.Open()
            T_CAPCommand.CommandText = "SELECT The_Country,The_Capital FROM AI_Base"
            T_CAPCommand.Connection = T_CAPConn
            Dim CapitalDR As OleDb.OleDbDataReader = T_CAPCommand.ExecuteReader

            While CapitalDR.Read
                If UCase(CapitalDR("The_Country")) = UCase(Trim(Country)) Then
                    Capital = CStr(CapitalDR("The_Capital"))
                    If InStr(UCase(Text2.Text), Capital) Then
                        Capital_Equal = True
                    End If
                End If
            End While
            If Capital = "" Then Text1.Text = "I THINK I CAN'T KNOW WHAT IS THE CAPITAL OF " & Country & " AS I'M NOT GEOGRAPHY PROFESSOR I AM JUST A BOT"
            T_CAPConn.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "Countries"

    ''' <summary>
    ''' Uses the same T_Capitals.DAT connection field as the capital lookup, searched the other way
    ''' round.
    ''' </summary>
    Private Sub Extract_Country2()
        T_CAPConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\T_Capitals.DAT" & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        CountrySearch2()
    End Sub

    ''' <summary>
    ''' Country follow-up, the reverse of Capitaling: extracts a capital from the input and looks up
    ''' its country.
    ''' </summary>
    Private Sub Countring()
        Country = "" : Capital = "" : Country_Equal = False

        If SuccessToFind = True Then
            Extract_Capital2()
            Extract_Country2()
            Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CL>", UCase(Country))
            If Country_Equal = True Then
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CNY>", "YES")
            Else
                Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<CNY>", "NO")
            End If
            If Capital = "" And SuccessToFind = True Then
                Text1.Text = "WHAT IS THE CAPITAL YOU WANT TO KNOW ITS COUNTRY ?"
                Exit Sub
            End If
            Text1.Text = UCase(Text1.Text)
        Else

        End If
    End Sub

    ''' <summary>
    ''' Within each family longer phrases come first. For "WHICH IS THE COUNTRY WHOSE CAPITAL IS
    ''' PARIS", " THE COUNTRY " first becomes " COUNTRY ", then "COUNTRY WHOSE CAPITAL IS" matches
    ''' and its length 24 lands AMRE on the space before "PARIS".
    ''' </summary>
    Private Sub Extract_Capital2()
        PronounsConvert() : SpecOP = "COUNTRIES"
        SlctLen1 = 24 : SrchFor1 = "COUNTRY WHOSE CAPITAL IS" : Add_Remove_THE(True) : Convert_AM()
        If COUNfound = True Then GoTo ExtraConv
        SlctLen1 = 24 : SrchFor1 = "COUNTRY WHICH CAPITAL IS" : Add_Remove_THE(True) : Convert_AM()
        If COUNfound = True Then GoTo ExtraConv
        SlctLen1 = 22 : SrchFor1 = "COUNTRY OF THE CAPITAL" : Add_Remove_THE(True) : Convert_AM()
        If COUNfound = True Then GoTo ExtraConv
        SlctLen1 = 18 : SrchFor1 = "COUNTRY OF CAPITAL" : Add_Remove_THE(True) : Convert_AM()
        If COUNfound = True Then GoTo ExtraConv
        SlctLen1 = 10 : SrchFor1 = "COUNTRY OF" : Add_Remove_THE(True) : Convert_AM()
        If COUNfound = True Then GoTo ExtraConv
        SlctLen1 = 23 : SrchFor1 = "COUNTRY FOR THE CAPITAL" : Add_Remove_THE(True) : Convert_AM()
        If COUNfound = True Then GoTo ExtraConv
        SlctLen1 = 19 : SrchFor1 = "COUNTRY FOR CAPITAL" : Add_Remove_THE(True) : Convert_AM()
        If COUNfound = True Then GoTo ExtraConv
        SlctLen1 = 11 : SrchFor1 = "COUNTRY FOR" : Add_Remove_THE(True) : Convert_AM()
        If COUNfound = True Then GoTo ExtraConv
ExtraConv:
        ConvertExtras()
        Add_Remove_THE(False)
        SpecOP = "-"
EXT:


    End Sub

    ''' <summary>
    ''' Reverse lookup: the row whose The_Capital equals Capital gives Country, and Country_Equal is
    ''' set when the input already contains it; with no row the reply says the country is unknown.
    ''' </summary>
    Private Sub CountrySearch2()

        Try
            T_CAPConn.Open()
            T_CAPCommand.CommandText = "SELECT The_Country,The_Capital FROM AI_Base"
            T_CAPCommand.Connection = T_CAPConn
            Dim CapitalDR As OleDb.OleDbDataReader = T_CAPCommand.ExecuteReader

            While CapitalDR.Read
                If UCase(CapitalDR("The_Capital")) = UCase(Trim(Capital)) Then
                    Country = CStr(CapitalDR("The_Country"))
                    If InStr(UCase(Text2.Text), Country) Then
                        Country_Equal = True
                    End If
                End If
            End While
            If Country = "" Then Text1.Text = "I THINK I CAN'T KNOW WHAT IS THE COUNTRY OF " & Capital & " AS I'M NOT GEOGRAPHY PROFESSOR I AM JUST A BOT"
            T_CAPConn.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "Special Subject"

    ''' <summary>
    ''' STRDFieldReq names the request column searched (Titles or Subjects), STRDFieldRes the column
    ''' a reply is taken from, STRDConv the filler text.
    ''' </summary>
    Dim STRDFieldReq As String
    Dim STRDFieldRes As String
    Dim STRDConv As String
    ''' <summary>
    ''' Separate rotation counters, STRDRank1 for the main reply and STRDRank2 for the filler, each
    ''' copied into RespondRank for a pick and saved back afterwards.
    ''' </summary>
    Dim STRDRank1 As Integer = 1
    Dim STRDRank2 As Integer = 1
    ''' <summary>
    ''' Holds RespondRank across the filler pick.
    ''' </summary>
    Dim ORGNRank As Integer

    ''' <summary>
    ''' Special-subject reply from STRD_SBJCTS.Dat: the input is matched against the Titles column,
    ''' then the Subjects column. A Titles match takes a reply from TITRes and fills its
    ''' &lt;STRD2&gt; tag with a pick from Subjects; a Subjects match takes a reply from SUBRes and
    ''' fills &lt;STRD1&gt; with a pick from Titles. The result goes into Text1 directly.
    ''' </summary>
    Private Sub STRDSpecialRequest()
        STRDFieldReq = "Titles"
        STRDLEVEL()
        If SuccessToFind = True Then
            STRDFieldRes = "TITRes"
            RespondRank = STRDRank1
            STRDSpecialRespond()
            STRDRank1 = RespondRank
        Else
            STRDFieldReq = "Subjects"
            STRDLEVEL()
            If SuccessToFind = True Then
                STRDFieldRes = "SUBRes"
                RespondRank = STRDRank1
                STRDSpecialRespond()
                STRDRank1 = RespondRank
                GoTo SecondExtract
            Else
                ' Neither column matched: SuccessToFind stays false and Matrix1 goes on to the
                ' next file.
                Exit Sub
            End If
        End If

StrdConvert:
        '1st Extract Text1.Text part
        ORGNRank = RespondRank
        Text1.Text = UCase(Trim(AIText.SelectedText))
        STRDFieldRes = "Subjects"
        RespondRank = STRDRank2
        STRDSpecialRespond()
        STRDRank2 = RespondRank
        STRDConv = UCase(Trim(AIText.SelectedText))
        Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<STRD2>", STRDConv)
        RespondRank = ORGNRank
        Exit Sub

SecondExtract:
        ORGNRank = RespondRank
        Text1.Text = UCase(Trim(AIText.SelectedText))
        STRDFieldRes = "Titles"
        RespondRank = STRDRank2
        STRDSpecialRespond()
        STRDRank2 = RespondRank
        STRDConv = UCase(Trim(AIText.SelectedText))
        Text1.Text = System.Text.RegularExpressions.Regex.Replace(Text1.Text, "<STRD1>", STRDConv)
        RespondRank = ORGNRank
    End Sub

    ''' <summary>
    ''' Takes reply number RespondRank from the "**"-separated list in column STRDFieldRes of row
    ''' CurRec, with the same cursor steps and wrap-around to the first reply as HavRespond, and
    ''' leaves it selected in AIText; RespondRank is then raised by one for the caller to save.
    ''' </summary>
    Private Sub STRDSpecialRespond()
        Do
            Ares = 1
            AIConn.Open()
            AICommand.CommandText = "SELECT * FROM AI_Base WHERE ID=" & CurRec.ToString
            AICommand.Connection = AIConn
            Dim AIDR As OleDb.OleDbDataReader = AICommand.ExecuteReader
            While AIDR.Read
                AIText.Text = AIDR(STRDFieldRes)
                For Cres = 1 To RespondRank
                    Dres = InStr(Ares, AIText.Text, "**")
                    If Dres > Ares Then
                        If Ares = 1 Then
                            AIText.SelectionStart = 0
                            Bres = Dres - Ares + 1
                        Else
                            AIText.SelectionStart = Ares
                            Bres = Dres - Ares
                        End If
                        Ares = Dres + 1
                    Else
                        If Ares = 1 Then
                            AIText.SelectionStart = 0
                            Bres = Len(AIText.Text) + 1
                        Else
                            AIText.SelectionStart = Ares
                            Bres = Len(AIText.Text)
                        End If
                        If Not RespondRank <= Cres Then AIText.SelectionLength = 0 : GoTo SHOWSTR
                    End If
                Next
                AIText.SelectionLength = Bres - 1
            End While
SHOWSTR:
            AIConn.Close()
            ' With SuccessToFind false the loop ends after one pass instead of retrying from the
            ' first reply.
            If Not SuccessToFind = True Then Exit Do
            If Not Trim(AIText.SelectedText) = "" Then Exit Do
            RespondRank = 1
        Loop
        RespondRank = RespondRank + 1
    End Sub

    ''' <summary>
    ''' Segment search over column STRDFieldReq of the FileLoad file, with the "**" splitting of
    ''' SearchLevels2. A segment matches when it occurs in the input starting at a word start, with
    ''' no check at its end: "PAINT" matches "I LIKE PAINTING" but not "REPAINT". It replaces
    ''' AIConn, which STRDSpecialRespond then reads, and has no Try, so an error reaches the Catch
    ''' in Matrix1.
    ''' </summary>
    Public Sub STRDLEVEL()

        Dim AIDR As OleDb.OleDbDataReader
        AIConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\" & FileLoad & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        AIConn.Open()
        AICommand.CommandText = "SELECT * FROM AI_Base"
        AICommand.Connection = AIConn
        AIDR = AICommand.ExecuteReader
        While AIDR.Read
            Areq = 1
            AIText.Text = AIDR(STRDFieldReq)
            Do While True
                Dreq = InStr(Areq, AIText.Text, "**")
                If Dreq > Areq Then
                    If Areq = 1 Then
                        AIText.SelectionStart = 0
                        Breq = Dreq - Areq + 1
                    Else
                        AIText.SelectionStart = Areq
                        Breq = Dreq - Areq
                    End If
                    Areq = Dreq + 1
                Else
                    If Areq = 1 Then Areq = 0
                    AIText.SelectionStart = Areq
                    AIText.SelectionLength = Len(AIText.Text)
                    If InStr(" " & UCase(Trim(Text2.Text)), " " & UCase(Trim(AIText.SelectedText)), vbTextCompare) Then
                        SuccessToFind = True
                        CurRec = AIDR("ID")
                    End If
                    If SuccessToFind = True Then
                        AIConn.Close()
                        Exit Sub
                    Else
                        Exit Do
                    End If
                End If
                AIText.SelectionLength = Breq - 1
                ' A blank segment ends the search of the file with no match.
                If Trim(AIText.SelectedText) = "" Then
                    AIConn.Close()
                    Exit Sub
                End If
                If InStr(" " & UCase(Trim(Text2.Text)), " " & UCase(Trim(AIText.SelectedText)), vbTextCompare) Then
                    SuccessToFind = True
                    CurRec = AIDR("ID")
                    AIConn.Close()
                    Exit Sub
                End If
            Loop
        End While
        AIConn.Close()

    End Sub

#End Region

End Class
