' Lets a user notify the students in a supplied DataView about unpaid fees through three channels:
' internal messages, email and SMS through a serial modem. The caller must open the form through
' the ShowDialog overload that takes the view, because it stores the view and adds the Chon and
' Noi_dung columns that Load fills. Every send builds each student's text again from the template
' in txtNoi_dung, so edits made after loading are applied. Selection through Chon only controls
' which rows the delete button removes.
Imports GarviLin.Client
Imports System.IO.Ports
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Public Class frmSendSMS
    ''' <summary>
    ''' The caller's view, shared by every handler; the grid is bound to this same object.
    ''' </summary>
    Dim mdvSinhVien As DataView
    Private Sub frmSendSMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(grdDanhSachSinhVien)
            ' So_tien is a placeholder that each row replaces with its amount. The due date is
            ' five days after today.
            txtNoi_dung.Text = "Phòng Tài chính thông báo: Bạn đang còn nợi học phí với số tiền là So_tien , Bạn phải nộp trước ngày " & Now.AddDays(5).ToShortDateString
            For i = 0 To mdvSinhVien.Count - 1
                mdvSinhVien(i).Item("Chon") = False
                ' The format "###,###" turns 1500000 into "1,500,000". A zero amount gives an
                ' empty string, because # placeholders print no digits for zero.
                mdvSinhVien(i).Item("Noi_dung") = txtNoi_dung.Text.Replace("So_tien", Format(mdvSinhVien(i).Item("Thieu_thua_cuoi_cung"), "###,###"))
            Next

            grdDanhSachSinhVien.DataSource = mdvSinhVien
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmSendSMS_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' An angle of 90 makes the gradient run from top to bottom. The brush is disposed after
        ' every paint, because it is created again each time.
        Dim linearBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(linearBrush, 0, 0, Me.Width, Me.Height)
        linearBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Both columns are added to the caller's table itself, so they remain after the form closes.
    ''' The table must not already contain them, since Columns.Add rejects a duplicate name.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dvSinhVien As DataView)
        mdvSinhVien = dvSinhVien
        dvSinhVien.Table.Columns.Add("Chon", GetType(System.Boolean))
        dvSinhVien.Table.Columns.Add("Noi_dung")
        MyBase.ShowDialog()
    End Sub
    Private Sub cmdSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSMS.Click
        Try
            Dim blnOk As Boolean = True
            ' The channels run independently and in this order. Rows are sent whether or not Chon
            ' is ticked.
            If chkMessge.Checked Then
                Dim objBLL As New Message_BLL
                ' One Message object is reused; its fields are overwritten before each insert.
                Dim objMessage As New Message
                For i = 0 To mdvSinhVien.Count - 1
                    mdvSinhVien(i).Item("Noi_dung") = txtNoi_dung.Text.Replace("So_tien", Format(mdvSinhVien(i).Item("Thieu_thua_cuoi_cung"), "###,###"))
                    objMessage.Title = "Thông báo nộp học phí"
                    objMessage.Content = mdvSinhVien(i).Item("Noi_dung").ToString
                    objMessage.FromUser = gobjUser.UserName
                    objMessage.ToUser = mdvSinhVien(i).Item("Ma_sv").ToString
                    objMessage.SendDate = Now
                    objBLL.Insert_Message(objMessage)
                Next
            End If

            If chkEmail.Checked Then
                ' If an email fails, the remaining emails are skipped and blnOk is cleared, but
                ' the SMS step still runs.
                Try
                    Cursor = Cursors.WaitCursor
                    Dim mailSubject As String = "Thông báo nộp học phí"
                    For i = 0 To mdvSinhVien.Count - 1
                        ' A row gets an email only if its address is non-empty and contains "@".
                        If mdvSinhVien(i).Item("Email").ToString <> "" AndAlso mdvSinhVien(i).Item("Email").ToString.Contains("@") Then
                            mdvSinhVien(i).Item("Noi_dung") = txtNoi_dung.Text.Replace("So_tien", Format(mdvSinhVien(i).Item("Thieu_thua_cuoi_cung"), "###,###"))
                            clsClient.SendEmail("noreply@mail.example", mdvSinhVien(i).Item("Email").ToString, mailSubject, mdvSinhVien(i).Item("Noi_dung").ToString)
                        End If
                    Next
                    Cursor = Cursors.Default
                Catch ex As Exception
                    Cursor = Cursors.Default
                    blnOk = False
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            If chkSMS.Checked Then
                '# Khai báo Thuộc Tính kết nối cổng dữ liệu SMS và gửi tin nhắn
                Dim objSMS As New SMSapplication.clsSMS
                ' This instance is replaced by the port that OpenPort returns. A Nothing result
                ' means the modem could not be opened.
                Dim sp As New SerialPort
                '# Cập nhật dữ liệu nhập vào 
                Dim port As String = "COM1"
                Dim baud As Integer = 9600
                Dim data As Integer = 8
                Dim wTime As Integer = 300
                Dim rTime As Integer = 300
                '# Khởi tạo kết nối PORT
                sp = objSMS.OpenPort(port, Convert.ToInt32(baud), Convert.ToInt32(data), Convert.ToInt32(wTime), Convert.ToInt32(rTime))
                '# Cửa Sổ đang mở hoặc kết nối thông tin thành công
                If Not (sp Is Nothing) Then
                    ' Finally closes the port even when sendMsg throws. The exception then reaches
                    ' the outer Catch, which skips the success message.
                    Try
                        For i = 0 To mdvSinhVien.Count - 1
                            ' A phone number needs at least 9 characters to be used.
                            If mdvSinhVien(i).Item("Dienthoai_canhan").ToString <> "" AndAlso mdvSinhVien(i).Item("Dienthoai_canhan").ToString.Length >= 9 Then
                                mdvSinhVien(i).Item("Noi_dung") = txtNoi_dung.Text.Replace("So_tien", Format(mdvSinhVien(i).Item("Thieu_thua_cuoi_cung"), "###,###"))
                                '# Gọi hàm gửi tin
                                objSMS.sendMsg(sp, mdvSinhVien(i).Item("Dienthoai_canhan").ToString, mdvSinhVien(i).Item("Noi_dung").ToString)
                            End If
                        Next
                    Finally
                        sp.Close()
                    End Try
                Else
                    Thongbao("Không kết nối được đến modem SMS, bạn kiểm tra lại cài đặt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    blnOk = False
                End If
            End If
            ' Success is reported only when no channel cleared blnOk and nothing threw.
            If blnOk Then
                Thongbao("Đã gửi đi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelSinhVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelSinhVien.Click
        Try
            Dim dv As DataView = grdDanhSachSinhVien.DataSource
            If dv.Count <= 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            ' The loop runs backwards because a deleted row drops out of the view and shifts the
            ' later indices.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv(i).Item("Chon")) = True Then
                    dv(i).Delete()
                End If
            Next
            ' AcceptChanges commits the deletions on the whole shared table, so the rows are gone
            ' for the caller too.
            dv.Table.AcceptChanges()
            Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub


    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = grdDanhSachSinhVien.DataSource
            If dv.Count <= 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            For i As Integer = 0 To dv.Count - 1
                ' Every row in the view is set to match chkAll, including rows the user changed
                ' one by one.
                dv(i).Item("Chon") = chkAll.Checked
            Next
            Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
