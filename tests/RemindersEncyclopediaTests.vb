' Reminders (Module4) and the encyclopedia (Module5) on the shipped data, through the main window.
' The clock's values are the program's own RN* variables, set here as RNFChecker sets them.
<Collection("Main window")>
Public Class RemindersEncyclopediaTests
    Implements IDisposable

    Public Sub New()
        Global.Main.Module3.DPath = ChatEngineTests.DataCopy()
        ' Speech and the typewriter off, black text on white.
        Global.Main.Module6.OPTIONS.TTS = "1"
        Global.Main.Module6.OPTIONS.Writing = "1"
        Global.Main.Module6.OPTIONS.History = "1"
        Global.Main.Module6.OPTIONS.YourFColor = CStr(Color.Black.ToArgb())
        Global.Main.Module6.OPTIONS.AIFColor = CStr(Color.Black.ToArgb())
        Global.Main.Module6.OPTIONS.BackWColor = CStr(Color.White.ToArgb())
        Global.Main.Module6.OPTIONS.SendWColor = CStr(Color.White.ToArgb())
        Global.Main.Module6.OPTIONS.YourFo = "Arial"
        Global.Main.Module6.OPTIONS.RoboFo = "Arial"
    End Sub

    ' The main window these tests use is never shown: the next test that shows one gets a new one.
    Public Sub Dispose() Implements IDisposable.Dispose
        Global.Main.Form1.DefInstance.Dispose()
    End Sub

    Private Shared Sub Clock(ByVal Hour As Integer, ByVal Minute As Integer, ByVal AMPM As String, ByVal Day As Integer, ByVal Month As Integer)
        Global.Main.Module3.RNHour = Hour
        Global.Main.Module3.RNMinute = Minute
        Global.Main.Module3.RNAMPM = AMPM
        Global.Main.Module3.RNDay = Day
        Global.Main.Module3.RNMonth = Month
        Global.Main.Module3.RNToday = "Tuesday"
    End Sub

    <Fact>
    Public Sub DayReminderFollowsTheIntroOnlyOnItsDate()
        Global.Main.Module4.RNFLoad()
        Clock(10, 0, "AM", 25, 12)
        Global.Main.Module4.SearchInRNFdate()
        Assert.Equal(" TODAY IS CHRISTMAS DAY, MERRY CHRISTMAS !", Global.Main.Module4.RNFEvent)
        Clock(10, 0, "AM", 26, 12)
        Global.Main.Module4.SearchInRNFdate()
        Assert.Equal("", Global.Main.Module4.RNFEvent)
    End Sub

    <Fact>
    Public Sub TimeReminderIsSaidAtItsTimeWithTheWeekday()
        Dim F As Global.Main.Form1 = Global.Main.Form1.DefInstance
        Global.Main.Module4.RNFLoad()
        Global.Main.Module3.RiskRNF = 100
        Clock(9, 1, "AM", 3, 3)
        Global.Main.Module4.SearchInRNFtime()
        Assert.Contains("GOOD MORNING, IT IS TUESDAY. HAVE A NICE DAY.", F.Text6.Text)
        ' The minute is kept, so the clock does not say it again within that minute.
        Assert.Equal(1, Global.Main.Module3.RiskRNF)
        Clock(9, 2, "AM", 3, 3)
        Global.Main.Module4.SearchInRNFtime()
        Assert.Equal("", Global.Main.Module4.RNFEvent)
        ' On its date a dated reminder is said instead of the every-day one at the same time.
        Clock(12, 0, "AM", 1, 1)
        Global.Main.Module4.SearchInRNFtime()
        Assert.Equal("HAPPY NEW YEAR ! THE NEW YEAR HAS JUST BEGUN.", Global.Main.Module4.RNFEvent)
    End Sub

    <Fact>
    Public Sub EncyclopediaListsACategoryAndShowsTheArticle()
        Dim F As Global.Main.Form1 = Global.Main.Form1.DefInstance
        F.B2_3_Click(F.B2_3, EventArgs.Empty)
        F.EncycCombo.SelectedItem = "Option"
        Dim Titles As String = ""
        For Each T As Object In F.EncycList.Items
            Titles = Titles & T & ";"
        Next
        Assert.Equal("Text To Speech;Writing Effect;History;Character;", Titles)
        Assert.Equal("TEXT TO SPEECH", F.Encyc1.Lines(0))
        Assert.StartsWith("When text to speech is on", F.Encyc1.Lines(2))
        F.EncycCombo.SelectedItem = "All"
        Assert.Equal(12, F.EncycList.Items.Count)
        ' The panel loads the file on every opening; the type list stays as it was.
        Dim Types As Integer = F.EncycCombo.Items.Count
        F.B2_3_Click(F.B2_3, EventArgs.Empty)
        F.B2_3_Click(F.B2_3, EventArgs.Empty)
        Assert.Equal(Types, F.EncycCombo.Items.Count)
    End Sub

End Class
