Namespace Main
Module Module4
    ' The reminder said last. SayRNF shows it; the start-up intro text ends with it, so it is ""
    ' when no reminder is due.
    Public RNFEvent As String = ""
    Dim RNFList() As String
    Dim RNFCount As Integer

    ''' <summary>
    ''' Reads Data\AI Options\Reminders.txt into RNFList. One reminder a line, four fields split
    ''' by "|": Month|Day|Time|Text. Month and Day are numbers, 0 meaning every month or every
    ''' day. Time is empty for a day reminder (a holiday, a birthday), said with the intro at
    ''' start, or a clock time such as "9:01 AM", said when RNFChecker reaches that time; the
    ''' clock only looks at the times RNFChecker tests. A "<TOD>" in the text becomes the weekday.
    ''' The first line that matches is said, so dated lines come before every-day lines.
    ''' </summary>
    Sub RNFLoad()
        ' The file is read whole and closed, so a restart can load it again.
        RNFList = LoadTextFile(DPath & "\Data\AI Options\Reminders.txt")
        RNFCount = UBound(RNFList)
    End Sub

    ' The lines of a text file, from index 1 to UBound.
    Function LoadTextFile(ByVal FileName As String) As String()
        Dim FNUM As Integer
        Dim Lines() As String
        ReDim Lines(0)
        FNUM = FreeFile()
        FileOpen(FNUM, FileName, OpenMode.Input)
        Do While Not EOF(FNUM)
            ReDim Preserve Lines(UBound(Lines) + 1)
            Lines(UBound(Lines)) = LineInput(FNUM)
        Loop
        FileClose(FNUM)
        Return Lines
    End Function

    ''' <summary>
    ''' Puts today's day reminder, after a space, into RNFEvent for the intro text.
    ''' </summary>
    Sub SearchInRNFdate()
        ' RNDay and RNMonth are set by the clock, which may not have run yet at start.
        If RNDay = 0 Then RNDay = Format(Now, "dd") : RNMonth = Format(Now, "MM")
        If SearchInRNF("") Then RNFEvent = " " & RNFEvent
    End Sub

    ''' <summary>
    ''' Says the reminder set for the clock's time (RNHour, RNMinute, RNAMPM) today.
    ''' </summary>
    Sub SearchInRNFtime()
        If SearchInRNF(RNHour & ":" & Format(RNMinute, "00") & " " & RNAMPM) Then SayRNF()
    End Sub

    ' RNFEvent becomes the text of the first reminder at RNFTime on RNDay/RNMonth, or "".
    Private Function SearchInRNF(ByVal RNFTime As String) As Boolean
        Dim I As Integer
        Dim RNF() As String
        RNFEvent = ""
        For I = 1 To RNFCount
            RNF = Split(RNFList(I), "|")
            If UCase(Trim(RNF(2))) = UCase(RNFTime) And (Val(RNF(0)) = 0 Or Val(RNF(0)) = RNMonth) And (Val(RNF(1)) = 0 Or Val(RNF(1)) = RNDay) Then
                RNFEvent = Trim(RNF(3))
                Return True
            End If
        Next
        Return False
    End Function

End Module
End Namespace
