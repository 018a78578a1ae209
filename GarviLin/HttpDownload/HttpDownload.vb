Imports System.IO
Imports System.Net

Namespace HttpDownload
    ''' <summary>
    ''' Downloads one URL into a file over HTTP. File_Size or the first Download opens the request;
    ''' each Download call copies the next block of the response into the file and raises
    ''' update_download_size with the bytes written so far, so callers call Download until
    ''' Download_complete is True. A request that fails (no server, an HTTP error status) throws
    ''' WebException to the caller.
    ''' </summary>
    Partial Public Class HttpDownload
        Public Event update_download_size(ByVal size As Int32)

        Private mUrl As String
        Private mFile As String
        Private mResponse As WebResponse
        Private mInput As Stream
        Private mOutput As FileStream
        Private mSize As Int32
        Private mComplete As Boolean

        Public Sub New(ByVal url As String, ByVal file As String)
            mUrl = url
            mFile = file
        End Sub

        ''' <summary>Length of the file on the server in bytes, -1 when the server does not say.</summary>
        Public ReadOnly Property File_Size() As Int32
            Get
                Open()
                Return CInt(mResponse.ContentLength)
            End Get
        End Property

        Public ReadOnly Property Download_complete() As Boolean
            Get
                Return mComplete
            End Get
        End Property

        Public Sub Download()
            If mComplete Then Return
            Open()
            If mOutput Is Nothing Then mOutput = New FileStream(mFile, FileMode.Create, FileAccess.Write)
            Dim buffer(8191) As Byte
            Dim n As Integer = mInput.Read(buffer, 0, buffer.Length)
            If n > 0 Then
                mOutput.Write(buffer, 0, n)
                mSize += n
                RaiseEvent update_download_size(mSize)
            Else
                mOutput.Close()
                mInput.Close()
                mResponse.Close()
                mComplete = True
            End If
        End Sub

        Private Sub Open()
            If mResponse Is Nothing Then
                mResponse = WebRequest.Create(mUrl).GetResponse()
                mInput = mResponse.GetResponseStream()
            End If
        End Sub
    End Class
End Namespace
