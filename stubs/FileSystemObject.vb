' Stand-in for the Windows Scripting.FileSystemObject COM class. There is no COM here, so
' CreateObject("Scripting.FileSystemObject") makes this class by its ProgId. It holds only what
' the settings window uses to read a text file line by line.
Namespace Scripting

    <Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        ''' <summary>Opens a text file for reading (iomode 1); the file must exist.</summary>
        Public Function OpenTextFile(ByVal fileName As String, ByVal iomode As Integer, ByVal create As Boolean) As TextStream
            Return New TextStream(New StreamReader(fileName))
        End Function
    End Class

    Public Class TextStream
        Private ReadOnly reader As StreamReader

        Friend Sub New(ByVal reader As StreamReader)
            Me.reader = reader
        End Sub

        Public ReadOnly Property AtEndOfStream As Boolean
            Get
                Return reader.Peek() < 0
            End Get
        End Property

        Public Function ReadLine() As String
            Return reader.ReadLine()
        End Function

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

End Namespace
