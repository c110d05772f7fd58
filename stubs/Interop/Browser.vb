' Stand-in for the web browser control (AxSHDocVw.AxWebBrowser), its document (mshtml) and the
' shell's favorites helper (SHDocVw.ShellUIHelper). The browser shows the text of a local page
' without its tags and keeps a back/forward history, which the document's
' parentWindow.history.go and .length work on. Only the members the program calls.
Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
    End Class

    Public Class AxWebBrowser
        Inherits Control
        Implements ComponentModel.ISupportInitialize

        Public Event DocumentComplete(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)
        Public ContainingControl As ContainerControl
        Public OcxState As AxHost.State
        Friend ReadOnly History As New Collections.Generic.List(Of String)
        Friend Current As Integer = -1
        Private ReadOnly Page As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(Page)
        End Sub

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' A new page drops the pages ahead of the current one.
        Public Sub Navigate(ByVal URL As String)
            History.RemoveRange(Current + 1, History.Count - Current - 1)
            History.Add(URL)
            Display(History.Count - 1)
        End Sub

        Public ReadOnly Property Document() As Object
            Get
                If Current < 0 Then Return Nothing
                Return New mshtml.HTMLDocument(Me)
            End Get
        End Property

        ' A page that cannot be read shows the reason instead.
        Friend Sub Display(ByVal Index As Integer)
            Dim Html As String
            Current = Index
            Try
                Html = File.ReadAllText(History(Index))
            Catch ex As IOException
                Html = ex.Message
            End Try
            ' Runs of white space are one space in HTML; block tags start a new line.
            Html = System.Text.RegularExpressions.Regex.Replace(Html, "\s+", " ")
            Html = System.Text.RegularExpressions.Regex.Replace(Html, " ?<(br|/?p|/?div|/?h\d|/?li|/?tr|/?title)\b[^>]*> ?", vbCrLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Page.Text = Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(Html, "<[^>]*>", "")).Trim()
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent)
        End Sub
    End Class

End Namespace

Namespace mshtml

    Public Interface IHTMLDocument2
        ReadOnly Property parentWindow() As IHTMLWindow2
    End Interface

    Public Interface IHTMLWindow2
        ReadOnly Property history() As IOmHistory
    End Interface

    Public Interface IOmHistory
        ReadOnly Property length() As Short
        Sub go(ByVal pvargdistance As Object)
    End Interface

    ' The browser's current document, which also serves as its window and the window's history.
    Friend Class HTMLDocument
        Implements IHTMLDocument2, IHTMLWindow2, IOmHistory
        Private ReadOnly Browser As AxSHDocVw.AxWebBrowser

        Friend Sub New(ByVal Browser As AxSHDocVw.AxWebBrowser)
            Me.Browser = Browser
        End Sub

        Public ReadOnly Property parentWindow() As IHTMLWindow2 Implements IHTMLDocument2.parentWindow
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property history() As IOmHistory Implements IHTMLWindow2.history
            Get
                Return Me
            End Get
        End Property

        ' As in Internet Explorer, the pages other than the current one.
        Public ReadOnly Property length() As Short Implements IOmHistory.length
            Get
                Return Browser.History.Count - 1
            End Get
        End Property

        ' A step outside the history does nothing.
        Public Sub go(ByVal pvargdistance As Object) Implements IOmHistory.go
            Dim Index As Integer = Browser.Current + CInt(pvargdistance)
            If Index >= 0 AndAlso Index < Browser.History.Count Then Browser.Display(Index)
        End Sub
    End Class

End Namespace

Namespace SHDocVw

    ' AddFavorite writes an Internet shortcut into the user's Favorites folder; where the system
    ' names none (Mono on Linux), it fails. The organize dialog is the Windows shell's, not shown.
    Public Class ShellUIHelper
        Public Sub AddFavorite(ByVal URL As String, Optional ByRef Title As Object = Nothing)
            Dim Folder As String = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
            If Folder = "" Then Throw New DirectoryNotFoundException("There is no Favorites folder.")
            File.WriteAllText(Path.Combine(Folder, Title & ".url"), "[InternetShortcut]" & vbCrLf & "URL=" & URL & vbCrLf)
        End Sub

        Public Sub ShowBrowserUI(ByVal bstrName As String, ByRef pvaIn As Object)
        End Sub
    End Class

End Namespace
