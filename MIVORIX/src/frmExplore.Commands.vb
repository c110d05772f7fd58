' Event handlers for an explorer-style user control, covering two cookie and favorites trees and a
' file list with its context menu. The tree handlers store the selected node in CurNode, and the
' open, delete and popup commands read it back, so a node must be selected before they act on it.
' Cut, Copy, Copy To and Move To record a path in Copied_Thing and set Copying. Paste then reads
' both and hands them to SHFileOperation, so one of those commands must run before Paste. Rename,
' delete and paste each end by calling ConMnuRefresh_Click, and Timer1 uses the shared Alpha
' counter to fade Label4 in and out as a notice.
Imports HyperCoder.Win.FileSystemControls
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports SHDocVw
Imports System.IO.Path
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Partial Public Class frmExplore
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handles double clicks on both the cookies and favorites trees. It acts on CurNode, which
    ''' tvCookies_AfterSelect sets, rather than on the sender. A node with a tag is opened through
    ''' the shell using the file path stored in its tag.
    ''' </summary>
    Private Sub tvCookies_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvCookies.DoubleClick, tvFavorites.DoubleClick
        'Get double clicked in this function
        If Not CurNode.Tag = Nothing Then
            'Open the file which represents the cookie
            Process.Start(CurNode.Tag)
        End If
    End Sub
    Private Sub CookiesOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CookiesOpen.Click
        'Get double clicked in this function
        Call tvCookies_DoubleClick(sender, e)
    End Sub
    ''' <summary>
    ''' Hiding both items when there is no node, or the node has no tag, leaves the menu with
    ''' nothing to open or delete. OrElse keeps CurNode.Tag from being read when CurNode is Nothing.
    ''' </summary>
    Private Sub cmCookies_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCookies.Popup
        'Hide all the cookie context menu's is we didnt right click on a cookie
        If CurNode Is Nothing OrElse CurNode.Tag = Nothing Then
            CookiesOpen.Visible = False
            MenuItem67.Visible = False
            Exit Sub
        Else
            CookiesOpen.Visible = True
            MenuItem67.Visible = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This runs on selection, not on the right click itself, so the commands see whatever node was
    ''' last selected in either tree.
    ''' </summary>
    Private Sub tvCookies_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCookies.AfterSelect, tvFavorites.AfterSelect
        'Store what you right clicked
        CurNode = e.Node
    End Sub
    ''' <summary>
    ''' Deletes only after a Yes answer; No and Cancel both skip to LoadCookies. Any file in the
    ''' cookies folder whose full path contains ".txt", in any letter case, is deleted. If one
    ''' delete throws, the remaining files stay and the success message is skipped.
    ''' </summary>
    Public Sub KillAllCookies()
        Dim strFilename As String
        Dim arrFiles() As String

        'Show the messagebox for the deleting

        If MessageBox.Show("Are you sure you want to delete all cookie's?", "Delete Cookies? ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try

                arrFiles = System.IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
                For Each strFilename In arrFiles
                    If InStr(strFilename, ".txt", CompareMethod.Text) Then
                        System.IO.File.Delete(strFilename)
                    End If
                Next
                MessageBox.Show("All cookie's succesfully deleted", "Cookie Killer", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Example Browser")
            End Try
        End If
        ' Runs on every path, including a refusal or an error, so the tree is rebuilt from
        ' whatever files remain on disk.
        LoadCookies()
    End Sub
    Private Sub MenuItem64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem64.Click
        Call KillAllCookies()
    End Sub
    ''' <summary>
    ''' Opens the tagged file only while the second tab is selected. If CurNode is Nothing, reading
    ''' its Tag throws, and the Catch shows that message.
    ''' </summary>
    Private Sub MenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem61.Click
        Try
            'If there is a tag property, then try it
            If CurNode.Tag IsNot Nothing Then
                'Make sure that our tab is selected(Cookies tab)
                If TabControl1.SelectedIndex = 1 Then
                    'Open and show the file which represents the cookie we right clicked on
                    Process.Start(CurNode.Tag)
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Example Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same guards as MenuItem61_Click: a tagged node and the second tab. The file is removed only
    ''' after a Yes answer, and the tree is reloaded whatever the outcome.
    ''' </summary>
    Private Sub MenuItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem63.Click
        Try
            'If there is a tag property, then try it
            If CurNode.Tag IsNot Nothing Then
                'Make sure that our tab is selected(Cookies tab)
                If TabControl1.SelectedIndex = 1 Then
                    'Show the messagebox for the deleting
                    If MessageBox.Show("Are you sure you want to delete cookie " & CurNode.Text & "?", "Delete Cookies? ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                        'Delete the file
                        Call Fso.DeleteFile(CurNode.Tag)
                    End If
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Example Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        LoadCookies()

    End Sub
    ''' <summary>
    ''' On Error Resume Next skips any failing line and carries on, so LoadFavorites and LoadCookies
    ''' still run if the button images cannot be loaded.
    ''' </summary>
    Public Sub frmExplore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim Butt_Location As String = Application.StartupPath & "\Data\Buttons\"
        Label1.SetButt(Butt_Location & "Butt_8_11.X1", Butt_Location & "Butt_8_12.X1", Butt_Location & "0", "")
        ' The panel is set to 282 by 490 only when PluginProtector holds this exact value; any
        ' other value keeps the designer size.
        If (PluginProtector = "SjklsadjasoOIPUSawkld") Then
            Panel1.Size = New System.Drawing.Size(282, 490)
        End If
        Call LoadFavorites()
        Call LoadCookies()
    End Sub
    ''' <summary>
    ''' Maps a typed place name, compared in upper case, to a real path. Files are opened and
    ''' folders are selected in the tree; anything else resets the path box to the list's current
    ''' folder. Exists is a shared field and is cleared first, so a value left over from an earlier
    ''' call cannot carry through.
    ''' </summary>
    Public Sub GetDestination(ByVal Destination As String)
        Try
            Foldertree1.CollapseAll()
            Exists = False
            If (UCase(Destination) = "DESKTOP") Then
                Destination = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            End If
            If (UCase(Destination) = "RECYCLE BIN") Then
                ' Takes the first three characters of the System folder, such as "C:\", and
                ' appends Recycled, giving "C:\Recycled".
                Destination = Microsoft.VisualBasic.Left(Environment.GetFolderPath(Environment.SpecialFolder.System), 3) & "Recycled"
            End If
            If (UCase(Destination) = "MY PICTURES") Then
                Destination = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
            End If
            If (UCase(Destination) = "MY MUSIC") Then
                Destination = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
            End If
            If (UCase(Destination) = "MY DOCUMENTS") Then
                lblPath.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                Destination = lblPath.Text
            End If
            ' A file is opened with its associated program and ExtractParentPath is called.
            ' Because a file is not a directory, Exists stays False, so the else branch below also
            ' runs.
            If File.Exists(Destination) = True Then
                Process.Start(Destination)
                Call ExtractParentPath()
            End If
            If Directory.Exists(Destination) = True Then
                Exists = True
            End If
            ' "MY COMPUTER" matches no directory, so it is accepted here and passed on unchanged
            ' as the destination string, in the letter case the user typed.
            If (UCase(Destination) = "MY COMPUTER") Then
                Exists = True
            End If
            If Exists = True Then
                Call Foldertree1.SelectNodeFromFilePath(Destination)
            Else
                lblPath.Text = lvListView.Folder
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Fills Properties_Form for folders and files and shows it, or fills and shows
    ''' Partitions_Properties for drives and returns early. Any other item type reaches the shared
    ''' show at the end with the form's labels untouched.
    ''' </summary>
    Public Sub ConMnuPro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuPro.Click
        Try
            If lvListView.SelectedItem.Type = FileListItem.ItemTypes.Directory Or lvListView.SelectedItem.Type = FileListItem.ItemTypes.MyComputer Then
                Dim folderInfo As New DirectoryInfo(lvListView.SelectedItem.FullName)
                Properties_Form.DefInstance.Name_Label.Text = folderInfo.Name
                Properties_Form.DefInstance.Type_Label.Text = lvListView.SelectedItem.SubItems(2).Text
                Properties_Form.DefInstance.Location_Label.Text = folderInfo.FullName
                Properties_Form.DefInstance.Modified_Label.Text = folderInfo.LastWriteTimeUtc
                Properties_Form.DefInstance.Created_Label.Text = folderInfo.CreationTimeUtc
                ' The attribute boxes are only ever cleared here. When an attribute is set, the
                ' box keeps whatever checked state the form already gives it.
                If (folderInfo.Attributes And FileAttributes.Archive) = 0 Then
                    Properties_Form.DefInstance.Archive.Checked = False
                End If
                If (folderInfo.Attributes And FileAttributes.Hidden) = 0 Then
                    Properties_Form.DefInstance.Hidden.Checked = False
                End If
                If (folderInfo.Attributes And FileAttributes.ReadOnly) = 0 Then
                    Properties_Form.DefInstance.Read_Only.Checked = False
                End If
                If (folderInfo.Attributes And FileAttributes.System) = 0 Then
                    Properties_Form.DefInstance.Sys.Checked = False
                End If
                ' GetFolderSize recurses through every subfolder. On a large tree this blocks the
                ' UI until the total is known, and then Calculatebestsize rescales the label.
                Properties_Form.DefInstance.Size_Label.Text = GetFolderSize(lvListView.SelectedItem.FullName, True).ToString & " Bytes"
                Call Calculatebestsize()

            ElseIf lvListView.SelectedItem.Type = FileListItem.ItemTypes.File Then
                Dim fileInfo As New FileInfo(lvListView.SelectedItem.FullName)
                Properties_Form.DefInstance.Name_Label.Text = fileInfo.Name
                Properties_Form.DefInstance.Type_Label.Text = lvListView.SelectedItem.SubItems(2).Text
                Properties_Form.DefInstance.Location_Label.Text = fileInfo.Directory.FullName
                Properties_Form.DefInstance.Modified_Label.Text = fileInfo.LastWriteTimeUtc
                Properties_Form.DefInstance.Created_Label.Text = fileInfo.CreationTimeUtc
                If (fileInfo.Attributes And FileAttributes.Archive) = 0 Then
                    Properties_Form.DefInstance.Archive.Checked = False
                End If
                If (fileInfo.Attributes And FileAttributes.Hidden) = 0 Then
                    Properties_Form.DefInstance.Hidden.Checked = False
                End If
                If (fileInfo.Attributes And FileAttributes.ReadOnly) = 0 Then
                    Properties_Form.DefInstance.Read_Only.Checked = False
                End If
                If (fileInfo.Attributes And FileAttributes.System) = 0 Then
                    Properties_Form.DefInstance.Sys.Checked = False
                End If
                Properties_Form.DefInstance.Size_Label.Text = fileInfo.Length.ToString & " Bytes"
                Call Calculatebestsize()

            ElseIf lvListView.SelectedItem.Type = FileListItem.ItemTypes.Drive Then
                ' The TextBox only serves to cut out the drive letter. For "Local Disk (C:)",
                ' InStr gives the 1-based position 12 of "(", and Select treats 12 as a 0-based
                ' start, so the two selected characters are "C:". Appending "\" gives "C:\".
                Dim NameBox As New TextBox
                Dim OpenParen As Integer
                NameBox.Text = lvListView.SelectedItem.Text
                OpenParen = InStr(NameBox.Text, "(")
                NameBox.Select(OpenParen, 2)
                Dim drive As DriveInfo.CDrive = DriveInfo.CDriveInfo.GetDriveInfo(NameBox.SelectedText & "\")
                Partitions_Properties.DefInstance.Letter.Text = drive.DriveLetter
                Partitions_Properties.DefInstance.Type.Text = drive.DriveType.ToString
                Partitions_Properties.DefInstance.FileSystem.Text = drive.FileSystem
                Partitions_Properties.DefInstance.Label.Text = drive.Label
                Partitions_Properties.DefInstance.TotalSpace.Text = drive.TotalSpace.Text
                Partitions_Properties.DefInstance.FreeSpace.Text = drive.FreeSpace.Text
                Partitions_Properties.DefInstance.SerialNumber.Text = drive.SerialNumber
                Partitions_Properties.DefInstance.Text = lvListView.SelectedItem.Name & " Properties"
                Partitions_Properties.DefInstance.ShowDialog(Me)
                ' Returns here so the drive dialog is not followed by the Properties_Form show
                ' below.
                Partitions_Properties.DefInstance.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            ' A branch that throws leaves the form partly filled: it is not shown.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Properties_Form.DefInstance.Dispose()
            Exit Sub
        End Try
        ' Reached only by the folder and file branches, or by an item of another type. Disposing
        ' after ShowDialog means the next use of DefInstance gets a fresh form.
        Properties_Form.DefInstance.Text = lvListView.SelectedItem.Name & " Properties"
        Properties_Form.DefInstance.ShowDialog(Me)
        Properties_Form.DefInstance.Dispose()
    End Sub
    ''' <summary>
    ''' Enter navigates to the typed path through GetDestination; all other keys fall through
    ''' unhandled.
    ''' </summary>
    Private Sub lblPath_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lblPath.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call GetDestination(lblPath.Text)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Any exception from opening the item is discarded, so a failed double click shows nothing to
    ''' the user.
    ''' </summary>
    Private Sub lvListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvListView.DoubleClick
        Try
            Call MnuOpen_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows Editing_Form in rename mode, with Panel2 visible and Panel1 hidden. The item's full
    ''' name, type and parent are passed in so the form can act on them. After the modal dialog
    ''' closes, the form is disposed and the view refreshed.
    ''' </summary>
    Public Sub ConMnuRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuRename.Click
        Editing_Form.DefInstance.Text = "Renaming " & lvListView.SelectedItem.Name
        Editing_Form.DefInstance.TextBox1.Text = lvListView.SelectedItem.Name
        Editing_Form.DefInstance.Panel1.Visible = False
        Editing_Form.DefInstance.Panel2.Visible = True
        Editing_Form.DefInstance.Editing_Full_Name = lvListView.SelectedItem.FullName
        Editing_Form.DefInstance.Editing_Type = lvListView.SelectedItem.Type
        Editing_Form.DefInstance.Editing_Parent = lvListView.SelectedItem.ParentDir
        DefInstance = Me ' the window Editing_Form refreshes
        Editing_Form.DefInstance.ShowDialog(Me)
        Editing_Form.DefInstance.Dispose()
        Call ConMnuRefresh_Click(sender, e)
    End Sub
    Public Sub IconsButtDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconsButtDetails.Click
        Call MnuDetails_Click(sender, e)
    End Sub
    Public Sub IconsButtList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconsButtList.Click
        Call MnuList_Click(sender, e)
    End Sub
    Public Sub IconsButtSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconsButtSmall.Click
        Call MnuSmall_Click(sender, e)
    End Sub
    Public Sub IconsButtLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconsButtLarge.Click
        Call MnuLarge_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Sums file lengths and then recurses into each subfolder. The recursive call omits the flag
    ''' and so gets True, which means only the top-level call can turn recursion off. Each level has
    ''' its own Try, so an unreadable folder contributes only what it summed before the failure,
    ''' which is 0 if GetFiles throws.
    ''' </summary>
    Public Function GetFolderSize(ByVal DirPath As String, ByVal Optional IncludeSubFolders As Boolean = True) As Long

        Dim SizeOfFiles As Long
        Dim dirInfo As New DirectoryInfo(DirPath)

        Try

            For Each f As FileInfo In dirInfo.GetFiles
                SizeOfFiles = SizeOfFiles + f.Length
            Next

            If IncludeSubFolders Then
                For Each d As DirectoryInfo In dirInfo.GetDirectories
                    SizeOfFiles = SizeOfFiles + GetFolderSize(d.FullName)
                Next
            End If

        Catch ex As Exception
        End Try
        Return SizeOfFiles
    End Function
    ''' <summary>
    ''' Val reads the leading number and stops at the unit text, so each step divides by 1024 and
    ''' swaps the unit while the value stays strictly above 1024. For example, "5000000 Bytes"
    ''' becomes "4882.8125 KB" and then "4.76837158203125 MB". A value of exactly 1024 stays in its
    ''' current unit.
    ''' </summary>
    Public Sub Calculatebestsize()
        If Val(Properties_Form.DefInstance.Size_Label.Text) > 1024 Then
            Properties_Form.DefInstance.Size_Label.Text = (Val(Properties_Form.DefInstance.Size_Label.Text) / 1024).ToString & " KB"
        Else : Exit Sub
        End If
        If Val(Properties_Form.DefInstance.Size_Label.Text) > 1024 Then
            Properties_Form.DefInstance.Size_Label.Text = (Val(Properties_Form.DefInstance.Size_Label.Text) / 1024).ToString & " MB"
        Else : Exit Sub
        End If
        If Val(Properties_Form.DefInstance.Size_Label.Text) > 1024 Then
            Properties_Form.DefInstance.Size_Label.Text = (Val(Properties_Form.DefInstance.Size_Label.Text) / 1024).ToString & " GB"
        Else : Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same setup as ConMnuRename_Click, but in delete mode: Panel1 holds the confirmation text and
    ''' Panel2 is hidden.
    ''' </summary>
    Public Sub ConMnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuDelete.Click
        Editing_Form.DefInstance.Label1.Text = "Are you Sure you want to delete " & lvListView.SelectedItem.Name & " From your Computer ?"
        Editing_Form.DefInstance.Text = "Deleting " & lvListView.SelectedItem.Name
        Editing_Form.DefInstance.Panel1.Visible = True
        Editing_Form.DefInstance.Panel2.Visible = False
        Editing_Form.DefInstance.Editing_Full_Name = lvListView.SelectedItem.FullName
        Editing_Form.DefInstance.Editing_Type = lvListView.SelectedItem.Type
        Editing_Form.DefInstance.Editing_Parent = lvListView.SelectedItem.ParentDir
        DefInstance = Me ' the window Editing_Form refreshes
        Editing_Form.DefInstance.ShowDialog(Me)
        Editing_Form.DefInstance.Dispose()
        Call ConMnuRefresh_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Only records the path; nothing moves until Paste. Copying = False makes Paste issue FO_MOVE,
    ''' and Timer1 starts the Label4 fade.
    ''' </summary>
    Public Sub ConMnuCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuCut.Click
        Copied_Thing = lvListView.SelectedItem.FullName
        Label4.Text = "Selected Cut"
        Timer1.Start()
        Copying = False
    End Sub
    ''' <summary>
    ''' Copying = True makes the later Paste issue FO_COPY instead of FO_MOVE.
    ''' </summary>
    Public Sub ConMnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuCopy.Click
        Copied_Thing = lvListView.SelectedItem.FullName
        Label4.Text = "Selected Copied"
        Timer1.Start()
        Copying = True
    End Sub
    ''' <summary>
    ''' Three Integer fields, in declaration order.
    ''' </summary>
    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure

    ''' <summary>
    ''' Builds an SHFILEOPSTRUCT from Copied_Thing and Copying and runs it. SHFileOperation reads
    ''' pFrom and pTo as lists of strings ending in a double null, which is why two vbNullChar are
    ''' appended to each.
    ''' </summary>
    Public Sub ConMnuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuPaste.Click
        Dim struc As modCopy.SHFILEOPSTRUCT
        Dim SA As New SECURITY_ATTRIBUTES
        Dim Ret As Integer

        With struc
            .hwnd = Me.Handle
            ' Makes sure there is a trailing backslash so the next step can always drop exactly
            ' one character. Copied_Thing keeps the added backslash, so a second paste finds it
            ' already there and adds nothing. For example, "C:\a\b.txt" becomes "C:\a\b.txt\", and
            ' pFrom is "C:\a\b.txt".
            If Strings.Right(Copied_Thing, 1) <> "\" Then
                Copied_Thing = Copied_Thing & "\"
            End If
            If Copying = True Then
                .wFunc = FO_COPY
            Else
                .wFunc = FO_MOVE
            End If
            .pFrom = Strings.Left(Copied_Thing, Len(Copied_Thing) - 1) & vbNullChar & vbNullChar
            ' Any sender whose Text is not "Paste" takes Paste_Destination: the folder picked in
            ' FolderDia, or the one the host chose.
            If sender.text = "Paste" Then
                ' Uses the selected list item as the target folder, with its last character
                ' removed.
                .pTo = Strings.Left(lvListView.SelectedItem.FullName, Len(lvListView.SelectedItem.FullName) - 1) & vbNullChar & vbNullChar
            Else
                .pTo = Paste_Destination & vbNullChar & vbNullChar
            End If
            .fFlags = FOF_FILESONLY Or FOF_SIMPLEPROGRESS
        End With

        ' Paste_Failed is set whenever SHFileOperation returns nonzero or reports that an
        ' operation was aborted, as when the user cancels the progress dialog.
        Paste_Failed = False
        Ret = SHFileOperation(struc)
        If Ret <> 0 Then
            MsgBox("Operation Failed")
            Paste_Failed = True
        Else
            If struc.fAnyOperationsAborted <> False Then
                MsgBox("Operation Failed")
                Paste_Failed = True
            End If
        End If
        Call ConMnuRefresh_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Cancelling the folder dialog counts as a failed paste. Otherwise the chosen folder becomes
    ''' Paste_Destination, the selected item becomes Copied_Thing with Copying = True, and Paste
    ''' runs at once with this sender.
    ''' </summary>
    Public Sub ConMnuCopyTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuCopyTo.Click
        Paste_Failed = False
        If FolderDia.ShowDialog = DialogResult.Cancel Then
            Paste_Failed = True
            Exit Sub
        End If
        Paste_Destination = FolderDia.SelectedPath
        Copied_Thing = lvListView.SelectedItem.FullName
        Label4.Text = "Selected Copied"
        Timer1.Start()
        Copying = True
        ConMnuPaste_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Same as ConMnuCopyTo_Click, except that Copying = False makes the paste a move.
    ''' </summary>
    Public Sub ConMnuMoveTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuMoveTo.Click
        Paste_Failed = False
        If FolderDia.ShowDialog = DialogResult.Cancel Then
            Paste_Failed = True
            Exit Sub
        End If
        Paste_Destination = FolderDia.SelectedPath
        Copied_Thing = lvListView.SelectedItem.FullName
        Label4.Text = "Selected Moved"
        Timer1.Start()
        Copying = False
        Call ConMnuPaste_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Alpha rises by 2 on each tick, from 2 to 254 while fading in. From 256 to 510 the alpha used
    ''' is 510 minus Alpha, which falls from 254 to 0, so Color.FromArgb always gets a value within
    ''' 0 to 255. The tick where Alpha passes 510 stops the timer, resets Alpha to 0 and hides the
    ''' label, after about 256 ticks in all.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Alpha = 0 Then
            Label4.Show()
            Alpha = Alpha + 2
        End If
        If Alpha < 255 Then
            Label4.BackColor = Color.FromArgb((Alpha), Color.Navy)
            Alpha = Alpha + 2
            Exit Sub
        ElseIf Alpha > 510 Then
            Timer1.Stop()
            Alpha = 0
            Label4.Hide()
            Exit Sub
        Else
            Label4.BackColor = Color.FromArgb((510 - Alpha), Color.Navy)
            Alpha = Alpha + 2
        End If
    End Sub
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Refreshes the list and then the selected tree node, except when that node is "Desktop". A
    ''' tree with no selected node throws here.
    ''' </summary>
    Public Sub ConMnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuRefresh.Click
        lvListView.Refresh()
        If Foldertree1.SelectedNode.Text <> "Desktop" Then
            Foldertree1.Refresh(Foldertree1.SelectedNode)
        End If
    End Sub
    ''' <summary>
    ''' Navigates again to whatever path is currently typed in lblPath, the same as pressing Enter
    ''' in it.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
        Call GetDestination(lblPath.Text)
    End Sub
End Class
