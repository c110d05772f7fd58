Namespace Main
Module Module5
    Dim EFCategory() As String
    Dim EFTitle() As String
    Dim EFText() As String
    Dim EFCount As Integer

    ''' <summary>
    ''' Reads Data\Encyclopedia\Encyclopedia.txt. One article a line, three fields split by "|":
    ''' Category|Title|Text. A category that EncycCombo lacks is added to it, then "All". The
    ''' panel calls this on every opening, so nothing is added twice.
    ''' </summary>
    Sub EFLoad()
        Dim I As Integer
        Dim EF() As String
        Dim Lines() As String = LoadTextFile(DPath & "\Data\Encyclopedia\Encyclopedia.txt")
        EFCount = UBound(Lines)
        ReDim EFCategory(EFCount)
        ReDim EFTitle(EFCount)
        ReDim EFText(EFCount)
        For I = 1 To EFCount
            EF = Split(Lines(I), "|")
            EFCategory(I) = EF(0) : EFTitle(I) = EF(1) : EFText(I) = EF(2)
            If Form1.DefInstance.EncycCombo.FindStringExact(EF(0)) = -1 Then Form1.DefInstance.EncycCombo.Items.Add(EF(0))
        Next
        If Form1.DefInstance.EncycCombo.FindStringExact("All") = -1 Then Form1.DefInstance.EncycCombo.Items.Add("All")
    End Sub

    ''' <summary>
    ''' Adds to EncycList the titles of the category picked in EncycCombo; "All" lists every title.
    ''' The caller clears the list first.
    ''' </summary>
    Sub EncycSearch()
        Dim I As Integer
        For I = 1 To EFCount
            If Form1.DefInstance.EncycCombo.SelectedItem = "All" Or EFCategory(I) = Form1.DefInstance.EncycCombo.SelectedItem Then Form1.DefInstance.EncycList.Items.Add(EFTitle(I))
        Next
    End Sub

    ''' <summary>
    ''' Shows the article picked in EncycList in Encyc1, under its title. While the list is being
    ''' cleared nothing is picked and Encyc1 is left as it is.
    ''' </summary>
    Sub EncycSearch2()
        Dim I As Integer
        For I = 1 To EFCount
            If EFTitle(I) = Form1.DefInstance.EncycList.SelectedItem Then Form1.DefInstance.Encyc1.Text = UCase(EFTitle(I)) & vbCrLf & vbCrLf & EFText(I)
        Next
    End Sub

End Module
End Namespace
