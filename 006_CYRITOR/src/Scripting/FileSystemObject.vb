Namespace Scripting
    ''' <summary>
    ''' The part of the Windows Scripting runtime's FileSystemObject that the Unicode conversion
    ''' reads its tables with (CreateObject("Scripting.FileSystemObject")): opening a text file.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject"), System.Runtime.InteropServices.ComVisible(True)> _
    Public Class FileSystemObject
        ''' <summary>Opens FileName; IOMode 1 is for reading, the only mode used.</summary>
        Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As Integer = 1) As TextStream
            Return New TextStream(New System.IO.StreamReader(FileName))
        End Function
    End Class
End Namespace
