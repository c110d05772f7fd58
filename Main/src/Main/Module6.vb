' Keeps the program's AI and chat-display settings in one fixed-length record of a random-access
' file, and moves them between that record and Form1's checkboxes, font lists, color buttons and
' text boxes. PrepareAIOptions must run first: it opens the file, leaves the file number in
' OPTIONSNUM and loads record 1 into the shared OPTIONS variable. ShowAIOptions copies OPTIONS
' onto the form's controls. SaveAIOptions reads the controls back into OPTIONS and rewrites the
' same record, and PrepareFontOptions applies the stored colors and fonts to the chat text boxes.
' Option Strict Off is what lets the numeric flags and colors be stored in String fields and
' compared against numbers.
Option Strict Off
Option Explicit On

Namespace Main
Module Module6
    ''' <summary>
    ''' The one settings record in memory, read and written by every routine here. SaveAIOptions
    ''' writes all of it back, so fields that no control sets, such as DmoCon, keep the value last
    ''' read from the file.
    ''' </summary>
    Public OPTIONS As OPTIONSINFO
    ''' <summary>
    ''' File number from FreeFile; the file stays open after PrepareAIOptions, and SaveAIOptions'
    ''' FilePut depends on that.
    ''' </summary>
    Public OPTIONSNUM As Short
    Public OPTIONSRECORDLEN As Integer
    ''' <summary>
    ''' Record index used for both the read and the write; it is set to 1 and not changed here, so
    ''' only the first record is used.
    ''' </summary>
    Public OPTIONSCURRENTRECORD As Integer
    ''' <summary>
    ''' Number of whole records in the file, from its byte length divided by the record length.
    ''' </summary>
    Public OPTIONSLASTRECORD As Integer

    Public Sub PrepareAIOptions()
        ' Len of a structure of fixed-length strings is the sum of their widths, 11×2 + 20 + 2×30
        ' + 4×10 = 142. That value is passed to FileOpen as the record length so that FileGet and
        ' FilePut line up on record boundaries.
        OPTIONSRECORDLEN = Len(OPTIONS)
        OPTIONSNUM = FreeFile()
        ' Random mode opens the file for reading and writing and creates it if absent, but the
        ' Data\AI Options folder under DPath must already exist.
        FileOpen(OPTIONSNUM, DPath & "\Data\AI Options\AIOptions.dat", OpenMode.Random, , , OPTIONSRECORDLEN)
        OPTIONSCURRENTRECORD = 1
        ' "/" yields a Double that is rounded into the Integer, so a 284-byte file gives 2.
        OPTIONSLASTRECORD = FileLen(DPath & "\Data\AI Options\AIOptions.dat") / OPTIONSRECORDLEN
        ' Reading record 1 fills every field; fixed strings come back space-padded to their
        ' widths, which is why the readers below Trim them.
        FileGet(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
    End Sub

    ''' <summary>
    ''' Assumes PrepareAIOptions has opened the file. Each checkbox becomes the string "1" or "0",
    ''' which the 2-wide field pads to "1 " when written.
    ''' </summary>
    Public Sub SaveAIOptions()

        If Form1.DefInstance.Check1.CheckState = CheckState.Checked Then
            OPTIONS.History = 1
        Else
            OPTIONS.History = 0
        End If

        If Form1.DefInstance.Check2.CheckState = CheckState.Checked Then
            OPTIONS.Welcome = 1
        Else
            OPTIONS.Welcome = 0
        End If

        If Form1.DefInstance.Check3.CheckState = CheckState.Checked Then
            OPTIONS.Writing = 1
        Else
            OPTIONS.Writing = 0
        End If

        If Form1.DefInstance.Check4.CheckState = CheckState.Checked Then
            OPTIONS.Character1 = 1
            ' The selected list item is converted to text, and names longer than 20 characters are
            ' cut when the record is written.
            OPTIONS.Character2 = Form1.DefInstance.File1.SelectedItem
        Else
            OPTIONS.Character1 = 0
            ' Default character file stored whenever Check4 is unchecked; it fits the 20-character
            ' field.
            OPTIONS.Character2 = "RoboMatic.TJM"
        End If

        If Form1.DefInstance.Check5.CheckState = CheckState.Checked Then
            OPTIONS.TTS = 1
        Else
            OPTIONS.TTS = 0
        End If

        If Form1.DefInstance.Check6.CheckState = CheckState.Checked Then
            OPTIONS.SpeechRecog = 1
        Else
            OPTIONS.SpeechRecog = 0
        End If

        If Form1.DefInstance.Check7.CheckState = CheckState.Checked Then
            OPTIONS.YourBold = 1
        Else
            OPTIONS.YourBold = 0
        End If

        If Form1.DefInstance.Check8.CheckState = CheckState.Checked Then
            OPTIONS.YourItalic = 1
        Else
            OPTIONS.YourItalic = 0
        End If

        If Form1.DefInstance.Check9.CheckState = CheckState.Checked Then
            OPTIONS.RoboBold = 1
        Else
            OPTIONS.RoboBold = 0
        End If

        If Form1.DefInstance.Check10.CheckState = CheckState.Checked Then
            OPTIONS.RoboItalic = 1
        Else
            OPTIONS.RoboItalic = 0
        End If

        ' Font names are stored upper-cased and trimmed, and names longer than 30 characters are
        ' cut when written.
        OPTIONS.YourFo = Trim(UCase(Form1.DefInstance.YourFo.SelectedItem))
        OPTIONS.RoboFo = Trim(UCase(Form1.DefInstance.RoboFo.SelectedItem))

        ' ToArgb packs alpha, red, green and blue into one Integer stored as decimal text. For
        ' example, opaque black is -16777216, nine characters, which fits the 10-character field.
        OPTIONS.YourFColor = Form1.DefInstance.Button2.BackColor.ToArgb
        OPTIONS.AIFColor = Form1.DefInstance.Button3.BackColor.ToArgb
        OPTIONS.BackWColor = Form1.DefInstance.Button4.BackColor.ToArgb
        OPTIONS.SendWColor = Form1.DefInstance.Button5.BackColor.ToArgb

        ' Overwrites record OPTIONSCURRENTRECORD in place with the whole structure.
        FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
    End Sub

    ''' <summary>
    ''' Needs OPTIONS loaded by PrepareAIOptions. Each flag maps to Checked only when its trimmed
    ''' text equals 1; any other number maps to Unchecked.
    ''' </summary>
    Public Sub ShowAIOptions()
        ' With Option Strict Off, the trimmed String is converted to a number for the comparison
        ' with 1, so the padded "1 " from the file matches.
        If Trim(OPTIONS.History) = 1 Then
            Form1.DefInstance.Check1.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check1.CheckState = CheckState.Unchecked
        End If

        If Trim(OPTIONS.Welcome) = 1 Then
            Form1.DefInstance.Check2.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check2.CheckState = CheckState.Unchecked
        End If

        If Trim(OPTIONS.Writing) = 1 Then
            Form1.DefInstance.Check3.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check3.CheckState = CheckState.Unchecked
        End If

        ' Only the checkbox is restored here; Character2 is not put back into File1.
        If Trim(OPTIONS.Character1) = 1 Then
            Form1.DefInstance.Check4.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check4.CheckState = CheckState.Unchecked
        End If

        If Trim(OPTIONS.TTS) = 1 Then
            Form1.DefInstance.Check5.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check5.CheckState = CheckState.Unchecked
        End If

        If Trim(OPTIONS.SpeechRecog) = 1 Then
            Form1.DefInstance.Check6.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check6.CheckState = CheckState.Unchecked
        End If

        If Trim(OPTIONS.YourBold) = 1 Then
            Form1.DefInstance.Check7.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check7.CheckState = CheckState.Unchecked
        End If

        If Trim(OPTIONS.YourItalic) = 1 Then
            Form1.DefInstance.Check8.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check8.CheckState = CheckState.Unchecked
        End If

        If Trim(OPTIONS.RoboBold) = 1 Then
            Form1.DefInstance.Check9.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check9.CheckState = CheckState.Unchecked
        End If

        If Trim(OPTIONS.RoboItalic) = 1 Then
            Form1.DefInstance.Check10.CheckState = CheckState.Checked
        Else
            Form1.DefInstance.Check10.CheckState = CheckState.Unchecked
        End If

        ' Trim removes the padding that fills the 30-character field before the name is shown.
        Form1.DefInstance.YourFo.Text = Trim(OPTIONS.YourFo)
        Form1.DefInstance.RoboFo.Text = Trim(OPTIONS.RoboFo)

        ' CInt parses the stored decimal text back to the Integer from ToArgb, and FromArgb
        ' rebuilds the color including its alpha.
        Form1.DefInstance.Button2.BackColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.YourFColor)))
        Form1.DefInstance.Button3.BackColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.AIFColor)))
        Form1.DefInstance.Button4.BackColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.BackWColor)))
        Form1.DefInstance.Button5.BackColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.SendWColor)))

    End Sub

    ''' <summary>
    ''' Text2 gets the user's text color, the SendWColor background and YourFo. Text1 gets the AI
    ''' text color, the BackWColor background and RoboFo, and TextBox1 also uses BackWColor.
    ''' </summary>
    Public Sub PrepareFontOptions()
        ' SelectAll makes the following color and font changes apply to all text already in the
        ' box.
        Form1.DefInstance.Text2.SelectAll()
        Form1.DefInstance.Text2.SelectionColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.YourFColor)))
        Form1.DefInstance.Text1.SelectAll()
        Form1.DefInstance.Text1.SelectionColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.AIFColor)))
        Form1.DefInstance.Text1.BackColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.BackWColor)))
        Form1.DefInstance.TextBox1.BackColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.BackWColor)))
        Form1.DefInstance.Text2.BackColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.SendWColor)))
        ' Both fonts are built from the stored name alone, at a fixed size of 9 points.
        Form1.DefInstance.Text2.SelectionFont = New Font(Trim(OPTIONS.YourFo), 9)
        Form1.DefInstance.Text1.SelectionFont = New Font(Trim(OPTIONS.RoboFo), 9)

    End Sub

    ''' <summary>
    ''' Layout of one file record. Field order and widths fix the byte layout, so reordering or
    ''' resizing fields makes existing files load into the wrong fields.
    ''' </summary>
    Public Structure OPTIONSINFO
        ''' <summary>
        ''' VBFixedString sets the width that FileGet and FilePut use; the MarshalAs attribute gives
        ''' the same width for interop marshaling.
        ''' </summary>
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public DmoCon As String
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public History As String 'Check1
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public Welcome As String 'Check2
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public Writing As String 'Check3
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public Character1 As String 'Check4
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20)> Public Character2 As String
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public TTS As String 'Check5
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public SpeechRecog As String 'Check6
        <VBFixedString(30), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=30)> Public YourFo As String
        <VBFixedString(30), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=30)> Public RoboFo As String
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public YourBold As String 'Check7
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public YourItalic As String 'Check8
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public RoboBold As String 'Check9
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public RoboItalic As String 'Check10
        ''' <summary>
        ''' Ten characters hold a color as the decimal text of its ToArgb value.
        ''' </summary>
        <VBFixedString(10), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=10)> Public YourFColor As String 'Button2
        <VBFixedString(10), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=10)> Public AIFColor As String 'Button3
        <VBFixedString(10), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=10)> Public BackWColor As String 'Button4
        <VBFixedString(10), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=10)> Public SendWColor As String 'Button5

    End Structure
End Module
End Namespace
