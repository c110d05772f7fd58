' Stand-in for the Visual Basic 6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6):
' the file list box, which lists the files of its Path that match its Pattern (without regard to
' case, as on Windows), and the font helpers. Only the members the program calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FileListBox
        Inherits ListBox
        Private FolderPath As String = ""
        Private FilePattern As String = "*"

        Public Sub New()
            Sorted = True
        End Sub

        Public Property Path() As String
            Get
                Return FolderPath
            End Get
            Set(ByVal Value As String)
                FolderPath = Value
                ListFiles()
            End Set
        End Property

        Public Property Pattern() As String
            Get
                Return FilePattern
            End Get
            Set(ByVal Value As String)
                FilePattern = Value
                If FolderPath <> "" Then ListFiles()
            End Set
        End Property

        Private Sub ListFiles()
            Items.Clear()
            For Each F As String In Directory.GetFiles(FolderPath)
                Dim Name As String = IO.Path.GetFileName(F)
                If UCase(Name) Like UCase(FilePattern) Then Items.Add(Name)
            Next
        End Sub
    End Class

    Public Module Support
        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            If Bold Then Return New Font(CurrentFont, CurrentFont.Style Or FontStyle.Bold)
            Return New Font(CurrentFont, CurrentFont.Style And Not FontStyle.Bold)
        End Function

        Public Function FontChangeItalic(ByVal CurrentFont As Font, ByVal Italic As Boolean) As Font
            If Italic Then Return New Font(CurrentFont, CurrentFont.Style Or FontStyle.Italic)
            Return New Font(CurrentFont, CurrentFont.Style And Not FontStyle.Italic)
        End Function
    End Module

End Namespace
