' Carries out typed commands from Form1's Text2 box on the explorer window FrmExplore1 and writes
' the reply to Text1. The list-matching Subs first pad Text2 with a space on each side. They then
' locate a keyword such as OPEN, COPY or RENAME in an upper-cased copy and walk lvListView in list
' order for the first item whose name appears as a whole space-delimited word. They select that
' item and call the matching FrmExplore1 menu handler. The other Subs call GetDestination, a
' FrmExplore1 handler or a Form1 handler directly. Each Sub calls ConfigureWindow(False) on entry
' and ConfigureWindow(True) on the paths it treats as handled, where it also sets the shared
' FoundInExplorer flag to True.
Option Explicit On
Namespace Main
Module Explorer_Part

#Region "Explorers Part"

    ''' <summary>
    ''' Handles OPEN or GET followed by an item name in the current folder list. For input "open My
    ''' Documents" the padded upper text is " OPEN MY DOCUMENTS ". The keyword sits at position 1
    ''' and " MY DOCUMENTS " is found from position 2, so that item is opened. When no listed name
    ''' follows, the Sub returns without calling ConfigureWindow(True) and with Text2 still padded.
    ''' </summary>
    Sub Explorer1()
        Dim startS As Integer
        Dim f As Integer
        Call Form1.DefInstance.ConfigureWindow(False)
        ' The padding lets the first and last words of the input match the space-bounded patterns;
        ' a name typed as the last word still has a space after it.
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        ' GET is tried only when OPEN is absent. Both the keyword and item names are compared in
        ' upper case, so the case of the input does not matter here.
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " OPEN ")
        If startS = 0 Then
            startS = InStr(UCase(Form1.DefInstance.Text2.Text), " GET ")
        End If
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                ' Starting one past the keyword's leading space means only text from the keyword
                ' onward is searched, so a name typed before OPEN is ignored. Names containing
                ' spaces work because the whole name is wrapped in spaces, but a name that is only
                ' part of a longer word does not match.
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " OPENED"
                    ' The handler gets only the form and empty event args, so the matched item
                    ' reaches it through the selection made just above; the reply is written
                    ' before the call.
                    Call Form1.DefInstance.FrmExplore1.ConMnuOpen_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    ' The padding is undone only on a match. Exit For means the first listed item
                    ' found in the text wins, even if other item names also appear.
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same matching as Explorer1 for EXPLORE &lt;name&gt;, but the folder tree is shown first
    ''' through Explorer5, so the item opens with the tree pane in place.
    ''' </summary>
    Sub Explorer2()
        Dim startS As Integer
        Dim f As Integer
        Call Form1.DefInstance.ConfigureWindow(False)
        ' Explorer5 always sets FoundInExplorer and shows the tree; the flag is cleared again, so
        ' the command counts as handled only when an item follows EXPLORE.
        Call Explorer5()
        FoundInExplorer = False
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " EXPLORE ")
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " OPENED IN EXPLORATION MODE"
                    Call Form1.DefInstance.FrmExplore1.ConMnuOpen_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles OPEN or GET followed by DESTINATION or PATH and a folder path, which is passed to
    ''' GetDestination. It shares its keywords with Explorer1; here the word right after the keyword
    ''' must be DESTINATION or PATH, otherwise nothing happens and Text2 stays padded.
    ''' </summary>
    Sub Explorer3()
        Dim startS As Integer
        Call Form1.DefInstance.ConfigureWindow(False)
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " OPEN ")
        If startS = 0 Then
            startS = InStr(UCase(Form1.DefInstance.Text2.Text), " GET ")
        End If
        If startS = 0 Then
            Exit Sub
        Else
            Dim e As Integer
            ' InStr gives one-based positions while Select takes a zero-based start, so passing a
            ' space's InStr position starts the selection on the character after that space. For "
            ' OPEN PATH C:\X ", startS becomes 6 and e 11, and Select(6, 5) yields "PATH ".
            startS = InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " ")
            e = InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " ")
            Form1.DefInstance.Text2.Select(startS, e - startS)
            ' The selection holds the word as it appears in Text2, not the upper-cased copy. A
            ' word such as PATHS does not match, because the trimmed text must equal DESTINATION
            ' or PATH exactly.
            If Trim(Form1.DefInstance.Text2.SelectedText) = "DESTINATION" Or Trim(Form1.DefInstance.Text2.SelectedText) = "PATH" Then
                startS = InStr(e + 1, UCase(Form1.DefInstance.Text2.Text), " ")
                ' The path runs up to the next space. In the example Select(11, 5) gives "C:\X ",
                ' trimmed to "C:\X", so a path containing a space is cut at the first space.
                Form1.DefInstance.Text2.Select(e, startS - e)
                Call Form1.DefInstance.FrmExplore1.GetDestination(Trim(Form1.DefInstance.Text2.SelectedText))
                ' An unknown path still counts as handled; only the reply differs.
                If Form1.DefInstance.FrmExplore1.Exists = False Then
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.Text2.SelectedText & " is invalid path, make sure that this path is exist"
                End If
                Call Form1.DefInstance.ConfigureWindow(True)
                FoundInExplorer = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' EXPLORE counterpart of Explorer3. The tree is shown through Explorer5 first, and the command
    ''' counts as handled only when DESTINATION or PATH follows the keyword.
    ''' </summary>
    Sub Explorer4()
        Dim startS As Integer
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Explorer5()
        FoundInExplorer = False
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " EXPLORE ")
        If startS = 0 Then
            Exit Sub
        Else
            Dim e As Integer
            startS = InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " ")
            e = InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " ")
            Form1.DefInstance.Text2.Select(startS, e - startS)
            If Trim(Form1.DefInstance.Text2.SelectedText) = "DESTINATION" Or Trim(Form1.DefInstance.Text2.SelectedText) = "PATH" Then
                startS = InStr(e + 1, UCase(Form1.DefInstance.Text2.Text), " ")
                Form1.DefInstance.Text2.Select(e, startS - e)
                Call Form1.DefInstance.FrmExplore1.GetDestination(Trim(Form1.DefInstance.Text2.SelectedText))
                If Form1.DefInstance.FrmExplore1.Exists = False Then
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.Text2.SelectedText & " is invalid path, make sure that this path is exist"
                End If
                Call Form1.DefInstance.ConfigureWindow(True)
                FoundInExplorer = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the tree pane. MnuTree_Click is called only while TreeViewButton is not pushed, and
    ''' the button is then pushed here, so the button state is what tells later calls whether the
    ''' tree is showing. Always counts as handled, including the already-open reply.
    ''' </summary>
    Sub Explorer5()
        Call Form1.DefInstance.ConfigureWindow(False)
        If Form1.DefInstance.FrmExplore1.TreeViewButton.Pushed = False Then
            Call Form1.DefInstance.FrmExplore1.MnuTree_Click(sender, New System.EventArgs)
            Form1.DefInstance.FrmExplore1.TreeViewButton.Pushed = True
        Else
            Form1.DefInstance.Text1.Text = "TREE VIEW MODE IN EXPLORER IS ALREADY OPENED"
        End If
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Reverse of Explorer5. It calls MnuTree_Click only while TreeViewButton is pushed, then
    ''' releases the button.
    ''' </summary>
    Sub Explorer6()
        Call Form1.DefInstance.ConfigureWindow(False)
        If Form1.DefInstance.FrmExplore1.TreeViewButton.Pushed = True Then
            Call Form1.DefInstance.FrmExplore1.MnuTree_Click(sender, New System.EventArgs)
            Form1.DefInstance.FrmExplore1.TreeViewButton.Pushed = False
        Else
            Form1.DefInstance.Text1.Text = "TREE VIEW MODE IN WINDOW EXPLORER IS ALREADY HIDDEN"
        End If
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Shows the favorites pane, using FavoriteButton.Pushed as the record of whether it is
    ''' showing. If the tree is showing, MnuTree_Click is called first; TreeViewButton.Pushed is not
    ''' changed here.
    ''' </summary>
    Sub Explorer7()
        Call Form1.DefInstance.ConfigureWindow(False)
        If Form1.DefInstance.FrmExplore1.FavoriteButton.Pushed = False Then
            If Form1.DefInstance.FrmExplore1.TreeViewButton.Pushed = True Then
                Call Form1.DefInstance.FrmExplore1.MnuTree_Click(sender, New System.EventArgs)
            End If
            ' PanelLeft visibility is flipped rather than set, so the outcome depends on its state
            ' before the call.
            If Form1.DefInstance.FrmExplore1.PanelLeft.Visible = True Then
                Form1.DefInstance.FrmExplore1.PanelLeft.Visible = False
            Else
                Form1.DefInstance.FrmExplore1.PanelLeft.Visible = True
            End If
            Form1.DefInstance.FrmExplore1.FavoriteButton.Pushed = True
        Else
            Form1.DefInstance.Text1.Text = "FAVORITE IN WINDOW EXPLORER IS ALREADY OPENED"
        End If
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Reverse of Explorer7, with the same tree call and PanelLeft flip. It acts only while
    ''' FavoriteButton is pushed and then releases it.
    ''' </summary>
    Sub Explorer8()
        Call Form1.DefInstance.ConfigureWindow(False)
        If Form1.DefInstance.FrmExplore1.FavoriteButton.Pushed = True Then
            If Form1.DefInstance.FrmExplore1.TreeViewButton.Pushed = True Then
                Call Form1.DefInstance.FrmExplore1.MnuTree_Click(sender, New System.EventArgs)
            End If
            If Form1.DefInstance.FrmExplore1.PanelLeft.Visible = True Then
                Form1.DefInstance.FrmExplore1.PanelLeft.Visible = False
            Else
                Form1.DefInstance.FrmExplore1.PanelLeft.Visible = True
            End If
            Form1.DefInstance.FrmExplore1.FavoriteButton.Pushed = False
        Else
            Form1.DefInstance.Text1.Text = "FAVORITE IN WINDOW EXPLORER IS ALREADY HIDDEN"
        End If
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Goes up one level from the location shown in lblPath. A drive root goes to My Computer, My
    ''' Computer goes to Desktop, and any other path goes to its parent.
    ''' </summary>
    Sub Explorer9()
        Call Form1.DefInstance.ConfigureWindow(False)
        ' A three-character path such as "C:\" is treated as a drive root.
        If Len(Form1.DefInstance.FrmExplore1.lblPath.Text) = 3 Then
            Call Form1.DefInstance.FrmExplore1.GetDestination("My Computer")
            Form1.DefInstance.Text1.Text = "Up one folder process carried out and My Computer Opened"
            Call Form1.DefInstance.ConfigureWindow(True)
            FoundInExplorer = True
        ElseIf Form1.DefInstance.FrmExplore1.lblPath.Text = "My Computer" Then
            Call Form1.DefInstance.FrmExplore1.GetDestination("Desktop")
            Form1.DefInstance.Text1.Text = "Up one folder process carried out and Desktop Opened"
            Call Form1.DefInstance.ConfigureWindow(True)
            FoundInExplorer = True
        Else
            ' GetDestination receives lblPath.Text as it stands after ExtractParentPath. The reply
            ' reads lvListView.Folder after the load.
            Call Form1.DefInstance.FrmExplore1.ExtractParentPath()
            Call Form1.DefInstance.FrmExplore1.GetDestination(Form1.DefInstance.FrmExplore1.lblPath.Text)
            Form1.DefInstance.Text1.Text = "Up one folder process carried out and " & Form1.DefInstance.FrmExplore1.lvListView.Folder & " Opened"
            Call Form1.DefInstance.ConfigureWindow(True)
            FoundInExplorer = True
        End If
    End Sub

    ''' <summary>
    ''' Moves back through the history held in BFList, whose SelectedIndex marks the current folder.
    ''' With entries A, B, C and C selected at index 2, Back selects index 1 and loads B.
    ''' Back.Enabled is the only guard; a disabled button gets a reply that still counts as handled.
    ''' </summary>
    Sub Explorer10()
        Call Form1.DefInstance.ConfigureWindow(False)
        If Form1.DefInstance.FrmExplore1.Back.Enabled = False Then
            Form1.DefInstance.Text1.Text = "I can't carry out Back process as there no back destinations saved before"
            Call Form1.DefInstance.ConfigureWindow(True)
            FoundInExplorer = True
            Exit Sub
        End If
        Call Form1.DefInstance.ConfigureWindow(False)
        ' BFConf is set before the selection moves and the folder loads, so it is already True
        ' while both happen.
        Form1.DefInstance.FrmExplore1.BFConf = True
        Form1.DefInstance.FrmExplore1.BFList.SelectedIndex = Form1.DefInstance.FrmExplore1.BFList.SelectedIndex - 1
        Call Form1.DefInstance.FrmExplore1.GetDestination(Form1.DefInstance.FrmExplore1.BFList.SelectedItem)
        Form1.DefInstance.Text1.Text = "Back process carried out and " & Form1.DefInstance.FrmExplore1.lvListView.Folder & " Opened"
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Mirror of Explorer10, guarded by Forward.Enabled. In the A, B, C example, index 1 becomes 2
    ''' and C is loaded.
    ''' </summary>
    Sub Explorer11()
        Call Form1.DefInstance.ConfigureWindow(False)
        If Form1.DefInstance.FrmExplore1.Forward.Enabled = False Then
            Form1.DefInstance.Text1.Text = "I can't carry out Forward process as there no Forward destinations saved before"
            Call Form1.DefInstance.ConfigureWindow(True)
            FoundInExplorer = True
            Exit Sub
        End If
        Call Form1.DefInstance.ConfigureWindow(False)
        Form1.DefInstance.FrmExplore1.BFConf = True
        Form1.DefInstance.FrmExplore1.BFList.SelectedIndex = Form1.DefInstance.FrmExplore1.BFList.SelectedIndex + 1
        Call Form1.DefInstance.FrmExplore1.GetDestination(Form1.DefInstance.FrmExplore1.BFList.SelectedItem)
        Form1.DefInstance.Text1.Text = "Forward process carried out and " & Form1.DefInstance.FrmExplore1.lvListView.Folder & " Opened"
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Turns full-row selection on. ConMnuRow_Click is called only while ConMnuRow is unchecked,
    ''' and Explorer13 calls it only while checked. Each command therefore changes the setting once
    ''' and otherwise just replies.
    ''' </summary>
    Sub Explorer12()
        Call Form1.DefInstance.ConfigureWindow(False)
        If Form1.DefInstance.FrmExplore1.ConMnuRow.Checked = False Then
            Call Form1.DefInstance.FrmExplore1.ConMnuRow_Click(sender, e)
        Else
            Form1.DefInstance.Text1.Text = "FULL SELECTED ROW IS ALREADY TURNED ON"
        End If
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    Sub Explorer13()
        Call Form1.DefInstance.ConfigureWindow(False)
        If Form1.DefInstance.FrmExplore1.ConMnuRow.Checked = True Then
            Call Form1.DefInstance.FrmExplore1.ConMnuRow_Click(sender, e)
        Else
            Form1.DefInstance.Text1.Text = "FULL SELECTED ROW IS ALREADY TURNED OFF"
        End If
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Explorer14 to Explorer16 switch the list to large icons, small icons and list view through
    ''' the toolbar handlers, without checking the current mode.
    ''' </summary>
    Sub Explorer14()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.FrmExplore1.IconsButtLarge_Click(sender, e)
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    Sub Explorer15()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.FrmExplore1.IconsButtSmall_Click(sender, e)
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    Sub Explorer16()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.FrmExplore1.IconsButtList_Click(sender, e)
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Adds a favorite through the shell's ShellUIHelper. Two input boxes ask for the URL and then
    ''' the name, and the favorites list is reloaded afterwards.
    ''' </summary>
    Sub Explorer17()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim DocS As New SHDocVw.ShellUIHelper
        Try
            ' The URL box appears first because arguments are evaluated left to right. Any
            ' exception from AddFavorite is swallowed, so the reload and the handled flag follow
            ' whether or not a favorite was added.
            DocS.AddFavorite(InputBox("Location URL", "Enter Location URL"), InputBox("Location Name", "Enter Location Name"))
        Catch
        End Try
        DocS = Nothing
        Call Form1.DefInstance.FrmExplore1.LoadFavorites()
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub


    ''' <summary>
    ''' Opens the shell's Organize Favorites dialog, passing an unset Object as the second argument.
    ''' Favorites are then reloaded so changes made in the dialog appear; errors are swallowed as in
    ''' Explorer17.
    ''' </summary>
    Sub Explorer18()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim DocS As New SHDocVw.ShellUIHelper
        Dim i As Object
        Try
            DocS.ShowBrowserUI("OrganizeFavorites", i)
        Catch
        End Try
        DocS = Nothing
        Call Form1.DefInstance.FrmExplore1.LoadFavorites()
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Handles CUT &lt;name&gt;. Unlike Explorer1, a matched item whose Type is 2, reported as a
    ''' drive, or whose text is exactly "Recycle Bin" gets a refusal reply instead of the cut.
    ''' </summary>
    Sub Explorer19()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim startS As Integer
        Dim f As Integer
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " CUT ")
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    ' ConfigureWindow(True) and the handled flag are set before the checks, so the
                    ' refusals also end the command. On the cut path ConfigureWindow(True) runs a
                    ' second time.
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    ' The Recycle Bin test compares the displayed text exactly, case included.
                    If Form1.DefInstance.FrmExplore1.lvListView.Items(f).Type = 2 Then
                        Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " is a drive and it can't be cut"
                        Exit For
                    ElseIf Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text = "Recycle Bin" Then
                        Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " is your Recycle Bin and it can't be cut"
                        Exit For
                    End If
                    Call Form1.DefInstance.FrmExplore1.ConMnuCut_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " CUT"
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    Exit For
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' COPY counterpart of Explorer19, with the same drive and Recycle Bin refusals.
    ''' </summary>
    Sub Explorer20()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim startS As Integer
        Dim f As Integer
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " COPY ")
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    If Form1.DefInstance.FrmExplore1.lvListView.Items(f).Type = 2 Then
                        Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " is a drive and it can't be copied"
                        Exit For
                    ElseIf Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text = "Recycle Bin" Then
                        Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " is your Recycle Bin and it can't be copied"
                        Exit For
                    End If
                    Call Form1.DefInstance.FrmExplore1.ConMnuCopy_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " COPIED"
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles PASTE &lt;name&gt;, where the matched item is the paste target. The reply names it
    ''' together with Copied_Thing from FrmExplore1.
    ''' </summary>
    Sub Explorer21()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim startS As Integer
        Dim f As Integer
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " PASTE ")
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    Call Form1.DefInstance.FrmExplore1.ConMnuPaste_Click(Form1.DefInstance.FrmExplore1.ConMnuPaste, New System.EventArgs)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    ' Paste_Failed is read after the paste handler returns. On failure Text2 keeps
                    ' its padding.
                    If Form1.DefInstance.FrmExplore1.Paste_Failed = True Then
                        Form1.DefInstance.Text1.Text = "Unsuccessfull pasting process For " & Form1.DefInstance.FrmExplore1.Copied_Thing & " in " & Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text
                        Exit For
                    End If
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.Copied_Thing & " is pasted in " & Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Also keys on COPY, but opens the copy-to process for the matched item instead of copying it
    ''' directly as Explorer20 does; which of the two runs depends on the caller. No drive or
    ''' Recycle Bin checks are made here.
    ''' </summary>
    Sub Explorer22()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim startS As Integer
        Dim f As Integer
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " COPY ")
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    Call Form1.DefInstance.FrmExplore1.ConMnuCopyTo_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    If Form1.DefInstance.FrmExplore1.Paste_Failed = True Then
                        Form1.DefInstance.Text1.Text = "UNSUCCESSFULL PASTING PROCESS FOR " & Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text
                        Exit For
                    End If
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " COPY TO PROCESS OPENED"
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Exit For
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Handles MOVE &lt;name&gt; through the move-to handler and reports failure from Paste_Failed,
    ''' as Explorer22 does.
    ''' </summary>
    Sub Explorer23()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim startS As Integer
        Dim f As Integer
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " MOVE ")
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    ' The reply is written first: a move takes the item out of the list, which the
                    ' call refreshes.
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " MOVE TO PROCESS OPENED"
                    Call Form1.DefInstance.FrmExplore1.ConMnuMoveTo_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    ' Paste_Failed is checked after ConMnuMoveTo_Click, so its value comes from
                    ' that call; a move that failed left the list as it was.
                    If Form1.DefInstance.FrmExplore1.Paste_Failed = True Then
                        Form1.DefInstance.Text1.Text = "UNSUCCESSFULL PASTING PROCESS FOR " & Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text
                        Exit For
                    End If
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles RENAME &lt;name&gt;, refusing drives and Recycle Bin as Explorer19 does.
    ''' </summary>
    Sub Explorer24()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim startS As Integer
        Dim f As Integer
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " RENAME ")
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    If Form1.DefInstance.FrmExplore1.lvListView.Items(f).Type = 2 Then
                        Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " is a drive and it can't be renamed"
                        Exit For
                    ElseIf Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text = "Recycle Bin" Then
                        Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " is your Recycle Bin and it can't be renamed"
                        Exit For
                    End If
                    ' The reply names the item before the rename refreshes the list.
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " RENAMED"
                    Call Form1.DefInstance.FrmExplore1.ConMnuRename_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles DELETE &lt;name&gt; through the delete handler, with the same keyword-then-name
    ''' matching as Explorer1.
    ''' </summary>
    Sub Explorer25()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim startS As Integer
        Dim f As Integer
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " DELETE ")
        If startS = 0 Then
            Exit Sub
        Else
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                If InStr(startS + 1, UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    ' Nothing in this method keeps drives or Recycle Bin out of the delete, unlike
                    ' cut, copy and rename. The reply names the item before the delete refreshes
                    ' the list.
                    Form1.DefInstance.Text1.Text = Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " DELETED"
                    Call Form1.DefInstance.FrmExplore1.ConMnuDelete_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    Exit For
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Shows the properties of the first listed item named in the command. The name search runs
    ''' over the whole padded text from its start, so the name may come before or after PROPERTIES.
    ''' Any exception is swallowed, leaving no reply and Text2 padded.
    ''' </summary>
    Sub Explorer26()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim startS As Integer
        Dim f As Integer
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), " PROPERTIES ")
        Try
            For f = 0 To Form1.DefInstance.FrmExplore1.lvListView.Items.Count - 1
                ' Without a start position, InStr begins at the first character; the name is still
                ' matched only as a whole space-bounded word.
                If InStr(UCase(Form1.DefInstance.Text2.Text), " " & UCase(Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text) & " ") <> 0 Then
                    Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Selected = True
                    Call Form1.DefInstance.FrmExplore1.ConMnuPro_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs)
                    Form1.DefInstance.Text1.Text = "HERE YOU ARE " & Form1.DefInstance.FrmExplore1.lvListView.Items.Item(f).Text & " PROPERTIES"
                    Form1.DefInstance.Text2.Text = Trim(Form1.DefInstance.Text2.Text)
                    Call Form1.DefInstance.ConfigureWindow(True)
                    FoundInExplorer = True
                    Exit For
                End If
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Explorer27, Explorer28, Explorer29 and Explorer31 load a fixed location by name through
    ''' GetDestination and always count as handled.
    ''' </summary>
    Sub Explorer27()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.FrmExplore1.GetDestination("My Computer")
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub


    Sub Explorer28()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.FrmExplore1.GetDestination("My Documents")
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub


    Sub Explorer29()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.FrmExplore1.GetDestination("Recycle Bin")
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    ''' <summary>
    ''' Opens a drive named in either order: "DRIVE C", "DRIVE C:" or "DRIVE C:\", or "C DRIVE", "C:
    ''' DRIVE" or "C:\ DRIVE". The first Try reads the letter after DRIVE and the second reads the
    ''' token before it. Each opens the drive and exits when the letter is a capital and the rest of
    ''' its token is empty, ":", "\" or ":\". Text2 is not trimmed back on any path.
    ''' </summary>
    Sub Explorer30()
        Call Form1.DefInstance.ConfigureWindow(False)
        Dim Drv As String
        Form1.DefInstance.Text2.Text = " " & Form1.DefInstance.Text2.Text & " "
        Dim startS, endS As Integer
        startS = InStr(UCase(Form1.DefInstance.Text2.Text), "DRIVE ")
        If startS = 0 Then
            Exit Sub
        Else
            Dim nextS As Integer
            Try
                ' For " DRIVE C: ", InStr puts D at position 2, and zero-based index 7 is the
                ' character after "DRIVE ", here C.
                Form1.DefInstance.Text2.Select(startS + 5, 1)
                Drv = Form1.DefInstance.Text2.SelectedText
                ' Asc values 65 to 90 are A to Z, so only a capital letter taken from the text as
                ' typed passes. An empty selection makes Asc throw, and the Catch moves on to the
                ' reversed form.
                If Asc(Form1.DefInstance.Text2.SelectedText) > 64 And Asc(Form1.DefInstance.Text2.SelectedText) < 91 Then
                    endS = InStr(startS + 7, UCase(Form1.DefInstance.Text2.Text), " ")
                    ' The selection runs from right after the letter up to the next space. For
                    ' " DRIVE C: " that is index 8, length 1, which gives ":".
                    Form1.DefInstance.Text2.Select(startS + 6, endS - startS - 7)
                    ' An empty trimmed suffix covers "DRIVE C", where the selection is only the
                    ' closing space.
                    If Trim(Form1.DefInstance.Text2.SelectedText) = ":\" Or Trim(Form1.DefInstance.Text2.SelectedText) = ":" Or Trim(Form1.DefInstance.Text2.SelectedText) = "\" Or Trim(Form1.DefInstance.Text2.SelectedText) = "" Then
                        Call Form1.DefInstance.ConfigureWindow(True)
                        FoundInExplorer = True
                        ' Only GetDriveType results from 2 to 6 open the drive; anything else gets
                        ' the not-present reply. Either way the command counts as handled.
                        If (GetDriveType(Drv & ":\") > 6 Or GetDriveType(Drv & ":\") < 2) Then
                            Form1.DefInstance.Text1.Text = "(" & Drv & ")  is unpresent drive letter if you want to know more informations about your drives just tell me to get all partitions details"
                        Else
                            Form1.DefInstance.Text1.Text = Drv & ":\ OPENED"
                            Call Form1.DefInstance.FrmExplore1.GetDestination(Drv & ":\")
                        End If
                        Exit Sub
                    End If
                End If
            Catch
            End Try
            ' Handles the reversed form. Zero-based index startS - 2 is the character just before
            ' DRIVE; it must be a space, otherwise the Sub exits.
            Try
                Form1.DefInstance.Text2.Select(startS - 2, 1)
                If Form1.DefInstance.Text2.SelectedText = " " Then
                    ' Walks left to the space that starts the drive token, allowing a token of one
                    ' to three characters. For " C: DRIVE ", startS is 5 and the space is found at
                    ' endS 5, index 0. If no space turns up, the loop ends and the Sub exits; a
                    ' negative index makes Select throw into the Catch.
                    For endS = 3 To 6
                        Form1.DefInstance.Text2.Select(startS - endS, 1)
                        If Form1.DefInstance.Text2.SelectedText = " " Then GoTo 10
                    Next
                End If
                Exit Sub
10:             Form1.DefInstance.Text2.Select(startS - endS + 1, 1)
                Drv = Form1.DefInstance.Text2.SelectedText
                If Asc(Form1.DefInstance.Text2.SelectedText) > 64 And Asc(Form1.DefInstance.Text2.SelectedText) < 91 Then
                    ' nextS is the space ending the token, so the selection holds what follows the
                    ' letter. For " C: DRIVE " it is Select(2, 2), giving ": ", which trims to
                    ' ":".
                    nextS = InStr(startS - endS + 2, UCase(Form1.DefInstance.Text2.Text), " ")
                    Form1.DefInstance.Text2.Select(startS - endS + 2, nextS - (startS - endS + 2))
                    If Trim(Form1.DefInstance.Text2.SelectedText) = ":\" Or Trim(Form1.DefInstance.Text2.SelectedText) = ":" Or Trim(Form1.DefInstance.Text2.SelectedText) = "\" Or Trim(Form1.DefInstance.Text2.SelectedText) = "" Then
                        Call Form1.DefInstance.ConfigureWindow(True)
                        FoundInExplorer = True
                        If (GetDriveType(Drv & ":\") > 6 Or GetDriveType(Drv & ":\") < 2) Then
                            Form1.DefInstance.Text1.Text = "(" & Drv & ")  is unpresent drive letter if you want to know more informations about your drives just tell me to get all partitions details"
                        Else
                            Form1.DefInstance.Text1.Text = Drv & ":\ OPENED"
                            Call Form1.DefInstance.FrmExplore1.GetDestination(Drv & ":\")
                        End If
                        Exit Sub
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    Sub Explorer31()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.FrmExplore1.GetDestination("Desktop")
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub


    ''' <summary>
    ''' Only hides FrmExplore1; the form is not closed by this call.
    ''' </summary>
    Sub Explorer32()
        Call Form1.DefInstance.ConfigureWindow(False)
        Form1.DefInstance.FrmExplore1.Hide()
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub


    ''' <summary>
    ''' Explorer33 and Explorer34 run Form1's NewExp_Click and Mnge_Exp_Click handlers and count as
    ''' handled regardless of their outcome.
    ''' </summary>
    Sub Explorer33()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.NewExp_Click(sender, e)
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

    Sub Explorer34()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.Mnge_Exp_Click(sender, e)
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub


    ''' <summary>
    ''' Calls KillAllCookies on FrmExplore1 without writing a reply to Text1.
    ''' </summary>
    Sub Explorer35()
        Call Form1.DefInstance.ConfigureWindow(False)
        Call Form1.DefInstance.FrmExplore1.KillAllCookies()
        Call Form1.DefInstance.ConfigureWindow(True)
        FoundInExplorer = True
    End Sub

#End Region

End Module
End Namespace
