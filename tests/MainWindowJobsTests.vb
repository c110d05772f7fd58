' The main window's own jobs: options, character, speech, tray, credits, clock, reminders and the
' demo lock, on a copy of the shipped data (StartTests.Opened).
<Collection("Main window")>
Public Class MainWindowJobsTests

    ' Each test opens a new main window: one that another test used without showing it may fail
    ' to show under Mono.
    Public Sub New()
        Main.Form1.DefInstance.Dispose()
    End Sub

    ' A click on a control, as its Click event calls the handler (the handlers are private).
    Private Shared Sub Click(ByVal F As Main.Form1, ByVal Handler As String, ByVal Sender As Object)
        GetType(Main.Form1).GetMethod(Handler, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(F, {Sender, EventArgs.Empty})
    End Sub

    ' The options read back as the next start reads them, once the program's files are closed as
    ' its end closes them.
    Private Shared Function Restarted() As Main.Module6.OPTIONSINFO
        GetType(FileSystem).GetMethod("CloseAllFiles", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, {GetType([Assembly])}, Nothing).Invoke(Nothing, {GetType(Main.Form1).Assembly})
        Main.Module6.PrepareAIOptions()
        Return Main.Module6.OPTIONS
    End Function

    <Fact>
    Public Sub OptionsAreSavedAppliedAndReadBack()
        Dim F As Main.Form1 = StartTests.Opened()
        Try
            F.B2_5_Click(F.B2_5, EventArgs.Empty)
            F.Check3.Checked = True
            F.Check4.Checked = True
            F.File1.SelectedItem = "Robina.TJM"
            F.Button3.BackColor = Color.Green
            F.Command2.PerformClick()
            Assert.True(F.Panel1.Visible)
            Assert.EndsWith("Robina.TJM", F.RoboMatic.RoboName)
            Dim Options As Main.Module6.OPTIONSINFO = Restarted()
            Assert.Equal("1", Trim(Options.Writing))
            Assert.Equal("Robina.TJM", Trim(Options.Character2))
            Assert.Equal(CStr(Color.Green.ToArgb()), Trim(Options.AIFColor))
        Finally
            F.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FontListsHoldEachFontOnce()
        Dim F As Main.Form1 = StartTests.Opened()
        Try
            F.B2_5_Click(F.B2_5, EventArgs.Empty)
            F.Command3.PerformClick()
            F.B2_5_Click(F.B2_5, EventArgs.Empty)
            Assert.Equal(FontFamily.Families.Length, F.YourFo.Items.Count)
            Assert.Equal(FontFamily.Families.Length, F.RoboFo.Items.Count)
        Finally
            F.Close()
        End Try
    End Sub

    ' Two characters: the shipped one is the last, so only Previous is on at the start.
    <Fact>
    Public Sub PreviousAndNextStepThroughTheCharacters()
        Dim F As Main.Form1 = StartTests.Opened()
        Try
            Assert.False(F.CrctrN.Enabled)
            Click(F, "CrctrP_Click", F.CrctrP)
            Assert.Equal("ROBINA", F.AIname.Text)
            Assert.EndsWith("Robina.TJM", F.RoboMatic.RoboName)
            Assert.False(F.CrctrP.Enabled)
            Assert.True(F.CrctrN.Enabled)
            Click(F, "CrctrN_Click", F.CrctrN)
            Assert.Equal("ROBOMATIC", F.AIname.Text)
            Assert.True(F.CrctrP.Enabled)
            Assert.False(F.CrctrN.Enabled)
        Finally
            F.Close()
        End Try
    End Sub

    ' The tray's character is stored as "<menu text>.Tjm"; next/previous and the next start follow it.
    <Fact>
    Public Sub TrayCharacterIsFollowedByNextAndByTheNextStart()
        Dim F As Main.Form1 = StartTests.Opened()
        Try
            F.Clone_Tray_Character_Menu()
            F.Tray_Character.MenuItems(0).PerformClick()
            Assert.Equal("Robina", F.AIname.Text)
            Assert.Equal("Robina.TJM", F.File1.SelectedItem)
            Assert.True(F.CrctrN.Enabled)
            Click(F, "CrctrN_Click", F.CrctrN)
            Assert.Equal("ROBOMATIC", F.AIname.Text)
            F.Tray_Character.MenuItems(0).PerformClick()
            F.Close()
            Assert.Equal("Robina.Tjm", Trim(Restarted().Character2))
            F = Main.Form1.DefInstance
            F.ExitConfirm = False
            F.Show()
            Assert.Equal("ROBINA", F.AIname.Text)
            Assert.Equal("Robina.TJM", F.File1.SelectedItem)
            Assert.False(F.CrctrP.Enabled)
            Assert.True(F.CrctrN.Enabled)
        Finally
            F.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EachLockedFeatureShowsDemo2()
        Dim F As Main.Form1 = StartTests.Opened("1")
        Try
            For Each Handler As String In {"B2_5_Click", "B2_7_Click", "Button19_Click", "CrctrN_Click", "CrctrP_Click"}
                Main.Demo2.DefInstance.Close()
                Click(F, Handler, Nothing)
                Assert.True(Main.Demo2.DefInstance.Visible, Handler)
                Assert.True(F.Panel1.Visible, Handler)
            Next
            Assert.Equal("ROBOMATIC", F.AIname.Text)
            F.Label24_Click(F.Label24, EventArgs.Empty)
            Assert.False(F.Tray_Options.Enabled)
            Assert.False(F.Tray_Media.Enabled)
            Assert.False(F.Tray_Chat.Enabled)
            Assert.False(F.Tray_History.Enabled)
            Assert.True(F.Tray_Register.Visible)
            Assert.True(F.Tray_Features.Visible)
        Finally
            Main.Demo2.DefInstance.Close()
            F.SystemTray.Visible = False
            F.Close()
        End Try
    End Sub

    ' To the tray and back through its items; each option toggle is written at once.
    <Fact>
    Public Sub TrayItemsWorkFromTheTray()
        Dim F As Main.Form1 = StartTests.Opened()
        Try
            F.Label24_Click(F.Label24, EventArgs.Empty)
            Assert.False(F.Visible)
            Assert.True(F.SystemTray.Visible)
            Assert.False(F.Tray_Register.Visible)
            Assert.True(F.Tray_Options.Enabled)
            F.Tray_Dis_TTS.PerformClick()
            F.Tray_Chat.PerformClick()
            Dim Options As Main.Module6.OPTIONSINFO = Restarted()
            Assert.Equal("1", Trim(Options.TTS))
            Assert.Equal(If(F.Tray_Chat.Checked, "0", "1"), Trim(Options.SpeechRecog))
            F.Tray_Media.PerformClick()
            Assert.True(F.Visible)
            Assert.True(F.Panel4.Visible)
            Assert.False(F.Panel3.Visible)
        Finally
            F.SystemTray.Visible = False
            F.Close()
        End Try
    End Sub

    ' The demo chosen at the start (the question answered Yes), then the tray's Register: the new
    ' registration dialog reads the same licence record (kept here in the data copy).
    <Fact>
    Public Sub RegisterFromTheTrayReadsTheLicenceAgain()
        Dim F As Main.Form1 = StartTests.Opened()
        Dim First As New Main.CheckIn With {.FSYS = Main.Module3.DPath}
        Dim Yes As New Timer With {.Interval = 200}
        AddHandler Yes.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                     For Each B As Button In Box.Controls.OfType(Of Button)().Where(Function(C) C.Text.Replace("&", "") = "Yes")
                                         B.PerformClick()
                                     Next
                                 Next
                             End Sub
        Try
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../Main/src/Setup/stech202.dll"), First.FSYS & "/stech202.dll")
            F.Hide()
            First.CodeLoad()
            Yes.Start()
            GetType(Main.CheckIn).GetMethod("CMD1_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(First, {First.CMD1, EventArgs.Empty})
            Assert.Equal("1", Trim(Main.Module6.OPTIONS.DmoCon))
            Dim Second As New Main.CheckIn With {.FSYS = First.FSYS}
            Second.CodeLoad()
            Assert.Equal(First.Code.ProgID1, Second.Code.ProgID1)
        Finally
            Yes.Dispose()
            Main.Module6.OPTIONS.DmoCon = "0"
            Main.Form5.DefInstance.Hide()
            Main.Form7.DefInstance.Close()
            F.Close()
        End Try
    End Sub

    ' A second start finds the first copy's registration dialog, hidden after the check, among the
    ' display's windows; the first found none. The licence record is where the check reads it
    ' (Environment.SystemDirectory is "" under Mono), as the start command puts it.
    <Fact>
    Public Sub SecondCopyFindsTheFirst()
        Dim RMOpened As FieldInfo = GetType(Main.CheckIn).GetField("RMOpened", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim Placed As Boolean = Not File.Exists("/stech202.dll")
        Main.Module3.DPath = ChatEngineTests.DataCopy()
        Directory.CreateDirectory(Main.Module3.DPath & "/Data/Users")
        If Placed Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../Main/src/Setup/stech202.dll"), "/stech202.dll")
        Dim First As New Main.CheckIn
        Try
            First.Show()
            First.Hide()
            Application.DoEvents()
            Dim Second As New Main.CheckIn
            Second.Search_Open_State()
            Assert.False(RMOpened.GetValue(First))
            Assert.True(RMOpened.GetValue(Second))
        Finally
            First.Dispose()
            If Placed Then File.Delete("/stech202.dll")
        End Try
    End Sub

    ' A phrase recognised by the speech engine, as its Recognition event hands it over.
    Private Class Phrase
        Implements SpeechLib.ISpeechRecoResult, SpeechLib.ISpeechPhraseInfo
        Public ReadOnly Property PhraseInfo As SpeechLib.ISpeechPhraseInfo Implements SpeechLib.ISpeechRecoResult.PhraseInfo
            Get
                Return Me
            End Get
        End Property
        Public Function GetText() As String Implements SpeechLib.ISpeechPhraseInfo.GetText
            Return "hello robo"
        End Function
    End Class

    ' The grammar file is in the startup folder only, not in the current one.
    <Fact>
    Public Sub RecognisedPhraseIsSent()
        Dim F As Main.Form1 = StartTests.Opened()
        Dim Folder As String = Environment.CurrentDirectory
        Try
            ' Recognition runs in a started chat.
            Environment.CurrentDirectory = Main.Module3.DPath
            F.B2_13_Click(F.B2_13, EventArgs.Empty)
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sol.xml"), Main.Module3.DPath & "/sol.xml")
            Environment.CurrentDirectory = Path.GetTempPath()
            Main.Module3.SpeechRECPrepare()
            Main.Module3.ControlRecognition()
            Dim Recognition As [Delegate] = GetType(SpeechLib.SpSharedRecoContext).GetField("RecognitionEvent", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main.Module3.RC)
            Recognition.DynamicInvoke(1, Nothing, SpeechLib.SpeechRecognitionType.SRTStandard, New Phrase)
            Assert.Contains("hello robo", F.Send_Store.Items.Cast(Of String)())
            Assert.Equal("", F.Text2.Text)
            Assert.True(Main.Module3.fRecoEnabled)
        Finally
            Environment.CurrentDirectory = Folder
            F.Close()
            FileClose()
        End Try
    End Sub

    ' The whole credits sequence runs (about 45 s); a guard ends a sequence that stalls.
    <Fact>
    Public Sub CreditsPlayToTheirEnd()
        Dim F As Main.Form1 = StartTests.Opened()
        Dim Player As Main.Form7 = Main.Form7.DefInstance
        Dim Guard As New Timer With {.Interval = 90000}
        AddHandler Guard.Tick, Sub() Main.TransCredits.DefInstance.Close()
        Try
            Guard.Start()
            F.B2_1_Click(F.B2_1, EventArgs.Empty)
            Assert.True(Player.IsDisposed)
            Assert.Equal("", Player.FlashType)
        Finally
            Guard.Dispose()
            F.Close()
        End Try
    End Sub

    ' A restart from the tray, answered Yes: the old window goes with its tray icon, a new one shows.
    <Fact>
    Public Sub RestartFromTheTrayLeavesOneWindow()
        Dim F As Main.Form1 = StartTests.Opened()
        Dim Answer As New Timer With {.Interval = 500}
        AddHandler Answer.Tick, Sub()
                                    For Each Box As Form In Application.OpenForms
                                        If Box.GetType().Name = "MessageBoxForm" Then Box.DialogResult = DialogResult.Yes : Exit For
                                    Next
                                End Sub
        Try
            F.Label24_Click(F.Label24, EventArgs.Empty)
            Answer.Start()
            F.Tray_Restart.PerformClick()
            Assert.True(F.IsDisposed)
            Assert.False(F.SystemTray.Visible)
            Assert.True(Main.Form1.DefInstance.Visible)
        Finally
            Answer.Dispose()
            Main.Form1.DefInstance.ExitConfirm = False
            Main.Form1.DefInstance.Close()
        End Try
    End Sub

    ' The login opens the main window with its clock running: time, date and uptime.
    <Fact>
    Public Sub ClockRunsFromTheLogin()
        Dim F As Main.Form1 = StartTests.Opened()
        Try
            Main.Form5.DefInstance.Show()
            Main.Form5.DefInstance.Command1.PerformClick()
            Dim Until As Date = Now.AddSeconds(2)
            While Now < Until
                Application.DoEvents()
            End While
            Assert.Matches("^\d\d:\d\d:\d\d ", F.Label17.Text)
            Assert.Equal(Format(Now, "dd-MM-yyyy"), F.Label21.Text)
            Assert.EndsWith(" minutes", F.Label22.Text)
        Finally
            F.Close()
        End Try
    End Sub

    ' Reminders.txt and RNFChecker write the times in English ("9:01 AM") in every culture.
    <Fact>
    Public Sub ReminderClockReadsAmPmInEnglish()
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
            Main.Module3.RNFChecker()
            Assert.Equal(If(Now.Hour < 12, "AM", "PM"), Main.Module3.RNAMPM)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

End Class
