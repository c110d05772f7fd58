' Stand-in for Scripting (scrrun.dll, the Scripting Runtime): FileSystemObject with the members the
' code calls, doing the real file operations.
Namespace Scripting

    Public Class FileSystemObject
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
