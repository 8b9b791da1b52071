' Stand-in for Scripting.FileSystemObject of the Microsoft Scripting Runtime (scrrun.dll, COM),
' which can't be had here. Only the member the program calls (MoveFile), done with System.IO.

Namespace Scripting

    Public Class FileSystemObject

        ''' <summary>
        ''' Moves a file. A destination that ends in a path separator names a folder, and the file
        ''' keeps its name there. An existing destination file is an error, as is a missing source.
        ''' </summary>
        Public Sub MoveFile(ByVal Source As String, ByVal Destination As String)
            If Destination.EndsWith("\") OrElse Destination.EndsWith("/") Then
                Destination = System.IO.Path.Combine(Destination, System.IO.Path.GetFileName(Source))
            End If
            System.IO.File.Move(Source, Destination)
        End Sub

    End Class

End Namespace
