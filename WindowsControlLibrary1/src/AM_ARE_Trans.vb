' Rewrites a sentence held in Text2 into a reply template held in Text1. It finds a verb or
' question phrase in Text2 and copies the word that follows it into Text1 where the "<AM>" marker
' sits, and it can then add words that follow small words and prepositions. AM_ARE first swaps
' first- and second-person words in Text2 and then tries a short phrase list. AM_ARE_QES tries a
' longer subject-plus-verb list without swapping. Both rely on Convert_AM, which calls AMRE to
' select the word in Text2 and records in DEFNO where it lands in Text1; Convert_AM_EXT later
' inserts text at DEFNO. The phrase and offset reach these helpers through the SrchFor1 and
' SlctLen1 fields, so both must be set before each call, and AMfound tells the caller whether the
' marker was filled.
Partial Public Class AM_ARE_Trans

    ''' <summary>
    ''' 0-based index in Text1 just past the word Convert_AM put in place of "&lt;AM&gt;".
    ''' Convert_AM_EXT inserts in front of the character at this index and never moves it.
    ''' </summary>
    Dim DEFNO As Integer
    ''' <summary>
    ''' Phrase to look for in Text2. Set it before each Convert_AM or Convert_AM_EXT call.
    ''' </summary>
    Dim SrchFor1 As String
    ''' <summary>
    ''' Offset from the start of the matched phrase at which AMRE begins looking for the space that
    ''' ends it. It keeps its last value until reassigned, so phrases sharing an offset are grouped
    ''' under one assignment.
    ''' </summary>
    Dim SlctLen1 As Integer
    ''' <summary>
    ''' Set only when Convert_AM both matched a phrase and replaced the "&lt;AM&gt;" marker. Callers
    ''' stop their phrase list as soon as it is True.
    ''' </summary>
    Dim AMfound As Boolean = False
    ''' <summary>
    ''' Integer 0 assigned to a String, so the default is "0". AM_ARE runs only once a caller stores
    ''' the exact value it compares against, and AM_ARE_QES does not check it.
    ''' </summary>
    Public PlugProtect As String = 0

    Public Sub AM_ARE()
        If PlugProtect <> "SjklsadjasoOIPUSawkld" Then
            Exit Sub
        End If

        AMfound = False
        ' Pads with spaces so words at the very start or end still match the space-delimited
        ' patterns below. For example, "MY DOG" becomes " MY DOG " and matches " MY ".
        Text2.Text = " " & Text2.Text & " "
        ' The presence test picks a direction: a sentence holding the first form is rewritten that
        ' way, and the opposite replacement in the Else branch is skipped.
        If InStr(Text2.Text, " YOURSELVES ") Then
            Text2.Text = Replace(Text2.Text, " YOURSELVES ", " OURSELVES ")
        Else
            Text2.Text = Replace(Text2.Text, " OURSELVES ", " YOURSELVES ")
        End If
        Text2.Text = Replace(Text2.Text, " OURSELVES ", " YOURSELVES ")
        If InStr(Text2.Text, " YOURSELF") Then
            Text2.Text = Replace(Text2.Text, " YOURSELF ", " MYSELF ")

        Else
            Text2.Text = Replace(Text2.Text, " MYSELF ", " YOURSELF ")
        End If
        ' When " MY " is present, MY and OUR both become YOUR, and the YOUR-to-MY swap below is
        ' skipped so the new YOUR words are not turned back. Otherwise possessives go the other
        ' way, so " YOUR CAR " becomes " MY CAR ".
        If InStr(Text2.Text, " MY ") Then
            Text2.Text = Replace(Text2.Text, " MY ", " YOUR ")
            Text2.Text = Replace(Text2.Text, " OUR ", " YOUR ")
        Else
            ' YOURS becomes MINE when it is present. Only when YOURS is absent are OURS and MINE
            ' turned into YOURS.
            If InStr(Text2.Text, " YOURS ") Then
                Text2.Text = Replace(Text2.Text, " YOURS ", " MINE ")
            Else
                Text2.Text = Replace(Text2.Text, " OURS ", " YOURS ")
                Text2.Text = Replace(Text2.Text, " MINE ", " YOURS ")
            End If
            Text2.Text = Replace(Text2.Text, " YOUR ", " MY ")
        End If
        ' With " YOU ARE " present, YOU is kept and only ME becomes YOU.
        If InStr(Text2.Text, " YOU ARE ") Then
            Text2.Text = Replace(Text2.Text, " ME ", " YOU ")
            Text2.Text = Trim(Text2.Text)
        Else
            If InStr(Text2.Text, " YOU ") Then
                ' The Then branch is empty: when YOUR is also present, nothing is replaced and the
                ' text is not trimmed, so the padding spaces stay in place.
                If InStr(Text2.Text, " YOUR ") Then
                Else
                    Text2.Text = Replace(Text2.Text, " YOU ", " ME ")
                    Text2.Text = Trim(Text2.Text)
                End If
            Else
                ' Trimming removes the padding added above, so the phrase searches below see the
                ' sentence without its outer spaces.
                Text2.Text = Replace(Text2.Text, " ME ", " YOU ")
                Text2.Text = Trim(Text2.Text)
            End If
        End If

        ' Phrases are tried in this order, and the first one that fills the marker wins. InStr
        ' matches raw substrings, even inside longer words, so longer phrases come before shorter
        ' ones they contain: "HAVE TO" before "HAVE", "DOES" before "DO", and "SHE'S" before
        ' "HE'S". Offset 3 is the position of "I" in "AM I", so the word after "I" is taken.
        SlctLen1 = 3
        SrchFor1 = "AM I"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "IS SHE"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "IS HE"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "IS IT"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        ' Offset 4 reaches the second word of "ARE YOU", "ARE THEY" and "ARE WE".
        SlctLen1 = 4
        SrchFor1 = "ARE YOU"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "ARE THEY"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "ARE WE"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        ' Offset 0 starts the space search at the phrase itself, so the word right after the
        ' phrase's first word is taken. For "HAVE TO" and "HAD TO", that word is "TO".
        SlctLen1 = 0
        SrchFor1 = "AM"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "ARE"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "I'M"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "WILL"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "WOULD"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "CAN"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "COULD"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "SHALL"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "SHOULD"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "MAY"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "MIGHT"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "HAVE TO"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "HAD TO"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "MUST"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "HAVE"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "HAS"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "HAD"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "DOES"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "DO"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "IS"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "SHE'S"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        SrchFor1 = "HE'S"
        Convert_AM()
        If AMfound Then
            GoTo AM_EXT
        End If
        ' No phrase filled the marker, so no extra words are added and DEFNO is not used.
        Exit Sub

AM_EXT:
        ' Adds the word that follows each of these patterns found in Text2, inserting at DEFNO.
        ' SlctLen1 is the pattern length minus one, which is the offset of its trailing space; for
        ' example, " THE " has length 5, so the offset is 4. Because DEFNO is not advanced, each
        ' later insert lands in front of the earlier ones.
        AMfound = False
        SlctLen1 = 2
        SrchFor1 = " A "
        Convert_AM_EXT()
        SlctLen1 = 3
        SrchFor1 = " IN "
        Convert_AM_EXT()
        SrchFor1 = " ON "
        Convert_AM_EXT()
        SrchFor1 = " AS "
        Convert_AM_EXT()
        SrchFor1 = " AN "
        Convert_AM_EXT()
        SrchFor1 = " MY "
        Convert_AM_EXT()
        SrchFor1 = " BE "
        Convert_AM_EXT()
        SlctLen1 = 4
        SrchFor1 = " THE "
        Convert_AM_EXT()
        SrchFor1 = " OUR "
        Convert_AM_EXT()
        SlctLen1 = 5
        SrchFor1 = " FROM "
        Convert_AM_EXT()
        SrchFor1 = " WITH "
        Convert_AM_EXT()
        SrchFor1 = " OVER "
        Convert_AM_EXT()
        SrchFor1 = " YOUR "
        Convert_AM_EXT()
        SrchFor1 = " VERY "
        Convert_AM_EXT()
        SlctLen1 = 6
        SrchFor1 = " BEING "
        Convert_AM_EXT()
        SlctLen1 = 7
        SrchFor1 = " BESIDE "
        Convert_AM_EXT()
    End Sub
    ''' <summary>
    ''' Tries subject-verb phrases on Text2 as it stands, without the pronoun swap, padding or the
    ''' PlugProtect check, and stops at the first phrase that fills the marker. In each group,
    ''' SlctLen1 is the offset of the phrase's second word, such as 2 for "I AM".
    ''' </summary>
    Public Sub AM_ARE_QES()
        AMfound = False
        If AMfound Then
            Exit Sub
        End If
        SlctLen1 = 2
        SrchFor1 = "I AM"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I'M"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I WILL"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I WOULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I CAN"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I COULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I MAY"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I MIGHT"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        ' "I HAVE TO" is tried before "I HAVE" so the longer phrase wins. With offset 2, the
        ' search skips to the space after "HAVE", so the word taken is "TO".
        SrchFor1 = "I HAVE TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I HAD TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I MUST"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I HAVE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "I DO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SlctLen1 = 4
        SrchFor1 = "YOU ARE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU'RE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU WILL"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU WOULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU CAN"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU COULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU MAY"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU MIGHT"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU HAVE TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU HAD TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU MUST"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU HAVE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "YOU DO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        ' SHE phrases are tried before the HE phrases because "SHE IS" contains "HE IS" and would
        ' otherwise be matched by the shorter subject.
        SlctLen1 = 4
        SrchFor1 = "SHE IS"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE'S"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE WILL"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE WOULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE CAN"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE COULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE MAY"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE MIGHT"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE HAVE TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE HAD TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE MUST"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE HAS"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "SHE DOES"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SlctLen1 = 3
        SrchFor1 = "HE IS"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE'S"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE WILL"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE WOULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE CAN"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE COULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE MAY"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE MIGHT"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE HAVE TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE HAD TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE MUST"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE HAS"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "HE DOES"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SlctLen1 = 3
        SrchFor1 = "IT IS"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT'S"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT WILL"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT WOULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT CAN"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT COULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT MAY"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT MIGHT"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "ITHAVE TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT HAD TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT MUST"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT HAS"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "IT DOES"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SlctLen1 = 5
        SrchFor1 = "THEY ARE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY'RE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY WILL"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY WOULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY CAN"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY COULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY MAY"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY MIGHT"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY HAVE TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY HAD TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY MUST"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY HAVE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "THEY DO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SlctLen1 = 3
        SrchFor1 = "WE ARE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE'RE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE WILL"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE WOULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE CAN"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE COULD"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE MAY"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE MIGHT"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE HAVE TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE HAD TO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE MUST"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE HAVE"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
        SrchFor1 = "WE DO"
        Convert_AM()
        If AMfound Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Selects in Text2 the word that follows the first occurrence of O, plus its trailing space;
    ''' the result is the selection, and nothing is returned. InStr gives 1-based positions while
    ''' Select takes a 0-based start, so starting at FS lands on the character after the space.
    ''' Example: with Text2 "AM I HAPPY TODAY", O "AM I" and N 3, FI is 1, FS is 5, NFS is 11, and
    ''' Select(5, 6) gives "HAPPY ".
    ''' </summary>
    Function AMRE(ByVal N As Integer, ByVal O As String)
        Dim FI As Integer
        Dim FS As Integer
        Dim NFS As Integer

        FI = InStr(Text2.Text, O)
        FS = InStr(FI + N, Text2.Text, " ")
        NFS = InStr(FS + 1, Text2.Text, " ")
        ' With no later space, the selection runs to the end of the text, so the last word is
        ' taken without a trailing space. If FS itself is 0, the selection starts at index 0.
        If NFS = 0 Then
            NFS = Len(Text2.Text)
        End If
        Text2.Select(FS, NFS - FS)
    End Function
    ''' <summary>
    ''' Replaces the first "&lt;AM&gt;" in Text1 with the word AMRE selected in Text2 and records in
    ''' DEFNO where that word ends.
    ''' </summary>
    Sub Convert_AM()

        If InStr(Text2.Text, SrchFor1) Then
            Call AMRE(SlctLen1, SrchFor1)
            Dim ff As Integer
            ff = InStr(Text1.Text, "<AM>")
            ' Example: Text1 "WHY <AM> NOW" gives ff 5. With "HAPPY " selected, DEFNO is 4 + 6 =
            ' 10, the index of the space that followed the marker once "HAPPY " is in place.
            DEFNO = ff - 1 + Len(Text2.SelectedText)
            ' With no marker, AMfound stays False, so the caller moves on to its next phrase.
            ' DEFNO has already been overwritten before this check.
            If ff = 0 Then
                Exit Sub
            End If
            ' ff is 1-based, so ff - 1 is the marker's 0-based start, and 4 is the marker's
            ' length.
            Text1.Select(ff - 1, 4)
            Text1.SelectedText = Text2.SelectedText
            AMfound = True

        End If
    End Sub
    ''' <summary>
    ''' Inserts the word after SrchFor1 in Text2, followed by a space, in front of the character at
    ''' DEFNO in Text1, keeping that character. It relies on DEFNO from a successful Convert_AM and
    ''' does not check AMfound.
    ''' </summary>
    Sub Convert_AM_EXT()
        If InStr(Text2.Text, SrchFor1) Then
            Call AMRE(SlctLen1, SrchFor1)

            Text1.Select(DEFNO, 1)
            ' Example: with Text1 "WHY HAPPY  NOW", DEFNO 10 and "TODAY " selected, the space at
            ' index 10 is replaced by "TODAY " + " " + " ", giving "WHY HAPPY TODAY   NOW".
            Text1.SelectedText = Text2.SelectedText + " " + Text1.SelectedText

        End If
    End Sub

End Class
