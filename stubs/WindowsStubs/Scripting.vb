' Stand-in for the Scripting runtime (scrrun.dll), a COM library that is not on this machine. It has
' only the members that the program calls to read lang.ini. CreateObject("Scripting.FileSystemObject")
' makes this class by its full name.
Namespace Scripting

    Public Enum IOMode
        ForReading = 1
    End Enum

    Public Enum Tristate
        TristateFalse = 0
    End Enum

    Public Class FileSystemObject

        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return File.Exists(FileSpec)
        End Function

        ''' <summary>
        ''' Opens a text file for reading. TristateFalse, the only format here, reads it in the
        ''' system's ANSI code page.
        ''' </summary>
        Public Function OpenTextFile(ByVal FileName As String, ByVal IOMode As IOMode, ByVal Create As Boolean,
                                     ByVal Format As Tristate) As TextStream
            Return New TextStream(New StreamReader(FileName, Encoding.Default, False))
        End Function

    End Class

    Public Class TextStream

        Private ReadOnly reader As TextReader

        Friend Sub New(ByVal reader As TextReader)
            Me.reader = reader
        End Sub

        ''' <summary>
        ''' Reads the next line without its line break. Past the end of the file it fails, as the
        ''' Scripting runtime does.
        ''' </summary>
        Public Function ReadLine() As String
            Dim line As String = reader.ReadLine()
            If line Is Nothing Then Throw New EndOfStreamException("Input past end of file")
            Return line
        End Function

        Public Sub Close()
            reader.Close()
        End Sub

    End Class

End Namespace
