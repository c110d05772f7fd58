' The small controls: R_Butt's image swap and events, Robo_State's graph, AM_ARE_Trans's sentence
' conversion.

' Windows Forms controls are made and shown by one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ControlsTests

    ' Raises one of a control's own protected On... events, as the mouse would.
    Friend Shared Sub Fire(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        ' Finds On<name> on the control's runtime type, so an override in a derived control is the
        ' one run; for example, "MouseEnter" invokes OnMouseEnter(e), which raises MouseEnter to
        ' its handlers.
        c.GetType().GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>
    ''' Saves a 4x4 PNG whose top-left pixel has the given colour, under the given name whatever its
    ''' extension, and returns its full path. That one pixel later tells which picture a control
    ''' shows.
    ''' </summary>
    Private Shared Function Picture(ByVal dir As String, ByVal name As String, ByVal c As Color) As String
        Dim b As New Bitmap(4, 4)
        b.SetPixel(0, 0, c)
        b.Save(Path.Combine(dir, name), Imaging.ImageFormat.Png)
        Return Path.Combine(dir, name)
    End Function

    <Fact>
    Public Sub RButtSwapsImagesAndPassesItsEventsOn()
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "rbutt" & Guid.NewGuid().ToString("N"))).FullName
        Dim b As New R_Butt.R_Butt
        ' The red, green and blue pictures come in that order, so each state reads back as one
        ' colour: red at rest, green after MouseEnter, blue after MouseDown.
        b.SetButt(Picture(dir, "n.X1", Color.Red), Picture(dir, "o.X1", Color.Green), Picture(dir, "d.X1", Color.Blue), "OK")
        Dim inner As Label = b.Controls(0)
        Dim seen As String = ""
        AddHandler b.MouseEnter, Sub(s, e) seen &= "enter;"
        AddHandler b.MouseDown, Sub(s, e) seen &= "down;"
        ' The handler must see the inner label as sender, so a click raised on the label reaches
        ' the button's own Click subscribers with the label as source.
        AddHandler b.Click, Sub(s, e) seen &= If(s Is inner, "click;", "?")
        Dim shown = Function() CType(inner.Image, Bitmap).GetPixel(0, 0).ToArgb()
        Assert.Equal("OK", inner.Text)
        Assert.Equal(Color.Red.ToArgb(), shown())
        Fire(inner, "MouseEnter", EventArgs.Empty)
        Assert.Equal(Color.Green.ToArgb(), shown())
        Fire(inner, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal(Color.Blue.ToArgb(), shown())
        Fire(inner, "Click", EventArgs.Empty)
        Fire(inner, "MouseLeave", EventArgs.Empty)
        Assert.Equal(Color.Red.ToArgb(), shown())
        ' MouseLeave has no handler here, so only three entries are expected while the picture
        ' goes back to red.
        Assert.Equal("enter;down;click;", seen)
    End Sub

    <Fact>
    Public Sub RButtMissingImageRaises404AndKeepsText()
        Dim b As New R_Butt.R_Butt
        b.SetButt("Before")
        ' The first path does not exist. The control raises an error numbered 404 and leaves the
        ' caption set by the earlier call.
        Assert.ThrowsAny(Of Exception)(Sub() b.SetButt("/no/such/file.X1", "0", "0", "After"))
        Assert.Equal(404, Err.Number)
        Assert.Equal("Before", b.Controls(0).Text)
    End Sub

    <Fact>
    Public Sub RoboStateDrawsItsGraphUnderTheStateLabel()
        Dim f As New Form
        Dim r As New Robo_State.Robo_State
        f.Controls.Add(r)
        ' The control is shown on a form so that it has a window whose messages DoEvents can pump.
        f.Show()
        r.RS_Load()
        r.State(1, 15, "NORMAL", True)
        Assert.Equal("NORMAL", r.Controls(0).Text)
        ' x1 is private. It rises above zero once the graph has drawn, so the loop polls it for at
        ' most two seconds.
        Dim x1 As FieldInfo = GetType(Robo_State.Robo_State).GetField("x1", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim until As Date = Now.AddSeconds(2)
        While x1.GetValue(r) = 0 AndAlso Now < until
            Application.DoEvents()
        End While
        Assert.True(x1.GetValue(r) > 0)
        r.State(0, 0, "FAILURE", False)
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Next
        r.RS_Load()
        Threading.Thread.Sleep(50)
        Application.DoEvents()
        Assert.Equal(0, x1.GetValue(r))
        Assert.Equal("FAILURE", r.Controls(0).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub AmAreConvertsOnlyWithItsKey()
        Dim t As New WindowsControlLibrary1.AM_ARE_Trans
        t.Text2.Text = "I AM HAPPY"
        t.Text1.Text = "WHY ARE YOU <AM>?"
        t.AM_ARE()
        Assert.Equal("WHY ARE YOU <AM>?", t.Text1.Text)
        ' AM_ARE fills <AM> only once PlugProtect holds this key. Before that, Text1 is left as it
        ' was.
        t.PlugProtect = "SjklsadjasoOIPUSawkld"
        t.AM_ARE()
        Assert.Equal("WHY ARE YOU HAPPY?", t.Text1.Text)
    End Sub

    <Fact>
    Public Sub AmAreTakesTheWordAfterTheVerbAndItsPronoun()
        Dim t As New WindowsControlLibrary1.AM_ARE_Trans
        t.PlugProtect = "SjklsadjasoOIPUSawkld"
        t.Text2.Text = "IS SHE HAPPY"
        t.Text1.Text = "SHE IS <AM>."
        t.AM_ARE()
        Assert.Equal("SHE IS HAPPY.", t.Text1.Text)
    End Sub

    <Fact>
    Public Sub AmAreQuestionNeedsNoKey()
        Dim t As New WindowsControlLibrary1.AM_ARE_Trans
        t.Text2.Text = "I AM TIRED"
        t.Text1.Text = "ARE YOU <AM>?"
        t.AM_ARE_QES()
        Assert.Equal("ARE YOU TIRED?", t.Text1.Text)
    End Sub
End Class
