' Stand-in for the Windows Scripting Runtime's FileSystemObject, which Mono has no COM for.
' CreateObject("Scripting.FileSystemObject") finds this class by its ProgId. It holds only what
' the program calls: OpenTextFile for writing, and the TextStream's WriteLine and Close.

<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")> _
Public Class FileSystemObject

    ''' <summary>
    ''' Opens FileName to write (IOMode 2 replaces the content, 8 appends). Without Create the file
    ''' must exist already.
    ''' </summary>
    Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As Integer = 1, Optional ByVal Create As Boolean = False) As TextStream
        If Not Create And Not IO.File.Exists(FileName) Then Throw New IO.FileNotFoundException("File not found", FileName)
        Return New TextStream(New IO.StreamWriter(FileName, IOMode = 8))
    End Function
End Class

Public Class TextStream
    Private ReadOnly Writer As IO.StreamWriter

    Friend Sub New(ByVal Writer As IO.StreamWriter)
        Me.Writer = Writer
        Me.Writer.NewLine = vbCrLf
    End Sub

    Public Sub WriteLine(Optional ByVal Text As String = "")
        Writer.WriteLine(Text)
    End Sub

    Public Sub Close()
        Writer.Close()
    End Sub
End Class
