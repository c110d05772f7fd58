' Stand-in for Scripting (scrrun.dll, the Scripting Runtime): FileSystemObject with the members the
' code calls, doing the real file operations.
Namespace Scripting

    Public Class FileSystemObject
        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return File.Exists(FileSpec)
        End Function

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return Directory.Exists(FolderSpec)
        End Function

        ' A destination ending in a separator is a folder: the file keeps its name there.
        Private Function Target(ByVal Source As String, ByVal Destination As String) As String
            If Destination.EndsWith("\") Or Destination.EndsWith("/") Then Return Destination & Path.GetFileName(Source)
            Return Destination
        End Function

        Public Sub CopyFile(ByVal Source As String, ByVal Destination As String, Optional ByVal OverWriteFiles As Boolean = True)
            File.Copy(Source, Target(Source, Destination), OverWriteFiles)
        End Sub

        ''' <summary>Fails when the destination file already exists.</summary>
        Public Sub MoveFile(ByVal Source As String, ByVal Destination As String)
            File.Move(Source, Target(Source, Destination))
        End Sub

        Public Sub DeleteFolder(ByVal FolderSpec As String, Optional ByVal Force As Boolean = False)
            Directory.Delete(FolderSpec, True)
        End Sub

        ''' <summary>
        ''' Deletes the file. A read-only file is deleted only with Force; a missing file raises
        ''' FileNotFoundException.
        ''' </summary>
        Public Sub DeleteFile(ByVal FileSpec As String, Optional ByVal Force As Boolean = False)
            If Not Force AndAlso (File.GetAttributes(FileSpec) And FileAttributes.ReadOnly) <> 0 Then
                Throw New UnauthorizedAccessException("Permission denied: " & FileSpec)
            End If
            File.SetAttributes(FileSpec, FileAttributes.Normal)
            File.Delete(FileSpec)
        End Sub
    End Class

    ''' <summary>The creatable class of the library, which the code creates by this name.</summary>
    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

End Namespace
