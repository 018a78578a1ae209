Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary.Entity

Namespace GarviLin.UniLibrary
    Partial Public Class PushNotification
        ''' <summary>
        ''' Posts the use of a function, as JSON, to the usage log service whose address the system
        ''' parameter Log_nguoi_dung_URL holds; with no address nothing is sent.
        ''' </summary>
        Public Sub postDataSendLogNguoidung(ByVal log As LogNguoiDung)
            Dim url As String = Parameter("Log_nguoi_dung_URL")
            If url = "" Then Exit Sub
            Using client As New System.Net.WebClient()
                client.Encoding = System.Text.Encoding.UTF8
                client.Headers(System.Net.HttpRequestHeader.ContentType) = "application/json"
                client.UploadString(url, "POST", Newtonsoft.Json.JsonConvert.SerializeObject(log))
            End Using
        End Sub
    End Class
End Namespace
