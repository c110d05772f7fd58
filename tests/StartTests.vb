' The main window opened as the login form opens it, behind the licence check, on a copy of the
' shipped data with options of the test's own.
<Collection("Main window")>
Public Class StartTests

    ' A main window, loaded and shown, as Form5 shows it after the login.
    Friend Shared Function Opened(Optional ByVal Demo As String = "0") As Main.Form1
        Main.Module3.DPath = ChatEngineTests.DataCopy()
        Directory.CreateDirectory(Main.Module3.DPath & "/Data/History")
        Directory.CreateDirectory(Main.Module3.DPath & "/Data/Users")
        Dim Options As String = File.ReadAllText(Main.Module3.DPath & "/Data/AI Options/AIOptions.dat")
        File.WriteAllText(Main.Module3.DPath & "/Data/AI Options/AIOptions.dat", Demo.PadRight(2) & Options.Substring(2))
        FileClose()
        Main.Module6.PrepareAIOptions()
        ' Closed by the test as the restart closes it: the program's exit would end the test host.
        Main.Form1.DefInstance.ExitConfirm = False
        Main.Form1.DefInstance.Show()
        Application.DoEvents()
        Return Main.Form1.DefInstance
    End Function

    <Fact>
    Public Sub MainWindowLoadsButtonsPanelsClockAndCharacters()
        Dim F As Main.Form1 = Opened()
        Try
            Assert.NotNull(CType(F.B2_13.Controls(0), Label).Image)
            Assert.True(F.Panel1.Visible)
            Assert.Equal(Format(Now, "dddd, MMMM dd, yyyy"), F.Label21.Text)
            Assert.Equal({"Robina.TJM", "RoboMatic.TJM"}, F.File1.Items.Cast(Of String)().ToArray())
            Assert.Equal("ROBOMATIC", F.AIname.Text)
            Assert.Equal("ROBO", F.Label1.Text)
        Finally
            F.Close()
            FileClose()
        End Try
    End Sub
End Class
