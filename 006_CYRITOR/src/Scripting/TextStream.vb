Namespace Scripting
    ''' <summary>A text file opened by FileSystemObject.OpenTextFile: read whole, then closed.</summary>
    Public Class TextStream
        Private mReader As System.IO.StreamReader

        Friend Sub New(ByVal Reader As System.IO.StreamReader)
            mReader = Reader
        End Sub

        Public Function ReadAll() As String
            Return mReader.ReadToEnd()
        End Function

        Public Sub Close()
            mReader.Close()
        End Sub
    End Class
End Namespace
