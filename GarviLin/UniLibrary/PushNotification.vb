Imports System.Net.Mail
Imports GarviLin.BLL.Business

Namespace GarviLin.UniLibrary
    ''' <summary>Notices to users: the new password by mail, through the SMTP server the system
    ''' parameters name (SMTP_Host, SMTP_Port, SMTP_From).</summary>
    Partial Public Class PushNotification
        Public Sub SendEmailToUser(ByVal FullName As String, ByVal Email As String, ByVal UserName As String, ByVal PassWord As String)
            Dim host As String = Parameter("SMTP_Host")
            ' The "0" prefix lets an empty parameter parse as 0, which selects port 25 below; for
            ' example, "587" becomes "0587", which is 587. A non-numeric value makes CInt throw.
            Dim port As Integer = CInt("0" & Parameter("SMTP_Port"))
            ' The Using blocks dispose the message and the client even when Send throws, and the
            ' exception still reaches the caller.
            Using msg As New MailMessage(Parameter("SMTP_From"), Email)
                msg.Subject = "Mật khẩu mới của tài khoản " & UserName
                msg.Body = "Chào " & FullName & "," & vbCrLf & "Tài khoản: " & UserName & vbCrLf & "Mật khẩu mới: " & PassWord
                msg.BodyEncoding = System.Text.Encoding.UTF8
                msg.SubjectEncoding = System.Text.Encoding.UTF8
                Using smtp As New SmtpClient(host, If(port > 0, port, 25))
                    smtp.Send(msg)
                End Using
            End Using
        End Sub

        Private Shared Function Parameter(ByVal ID_tham_so As String) As String
            ' Each read creates a new ThamSoHeThong_BLL, so every call to Parameter goes through
            ' Doc_tham_so again.
            Return New ThamSoHeThong_BLL().Doc_tham_so(ID_tham_so)
        End Function
    End Class
End Namespace
