Imports GarviLin.BLL.Business
''' <summary>
''' The rules of registering to resit for a better mark: the registration window and the most
''' subjects a student may register, kept as system parameters of the marks part.
''' </summary>
Public Class frmQuyDinhDangKyThiCaiThienDiem
    Inherits Form
    ''' <summary>
    ''' Each parameter ID is this prefix plus "_tu_ngay", "_den_ngay" or "_gioi_han", for example
    ''' "Dang_ky_thi_cai_thien_gioi_han". frmQuyDinhDangKyHocNganh2 replaces it before Load runs,
    ''' for example "Dang_ky_nganh2_3_tu_ngay" when ID_he is 3.
    ''' </summary>
    Protected mTien_to As String = "Dang_ky_thi_cai_thien"
    Friend WithEvents dtpTu_ngay As New DateTimePicker
    Friend WithEvents dtpDen_ngay As New DateTimePicker
    Friend WithEvents txtGioi_han As New TextBox
    Friend WithEvents lblGioi_han As New Label
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Quy định đăng ký thi cải thiện điểm"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 150)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        lblGioi_han.Text = "Số môn tối đa"
        Dim y As Integer = 10
        ' Each triple holds a caption label, its input control and the control's name. Rows start
        ' at y 10 and step 28, so after three rows y is 94 and the buttons sit at 102.
        For Each c As Object() In New Object()() {New Object() {New Label With {.Text = "Từ ngày"}, dtpTu_ngay, "dtpTu_ngay"}, New Object() {New Label With {.Text = "Đến ngày"}, dtpDen_ngay, "dtpDen_ngay"},
                                                  New Object() {lblGioi_han, txtGioi_han, "txtGioi_han"}}
            ' The label sits 3 px lower than its input so the texts line up.
            CType(c(0), Control).SetBounds(10, y + 3, 110, 20)
            CType(c(1), Control).SetBounds(125, y, 220, 21)
            CType(c(1), Control).Name = c(2)
            Me.Controls.AddRange(New Control() {c(0), c(1)})
            y += 28
        Next
        dtpTu_ngay.Format = DateTimePickerFormat.Short
        dtpDen_ngay.Format = DateTimePickerFormat.Short
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(175, y + 8, 80, 26)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(265, y + 8, 80, 26)
        Me.Controls.AddRange(New Control() {cmdSave, cmdClose})
        ' Esc now clicks cmdClose.
        Me.CancelButton = cmdClose
    End Sub

    Private Sub frmQuyDinh_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim ts As New ThamSoHeThong_BLL
        ' A stored value that IsDate cannot read, or an absent one, leaves the picker at its
        ' existing value.
        Dim v As String = ts.Doc_tham_so(mTien_to & "_tu_ngay")
        If IsDate(v) Then dtpTu_ngay.Value = CDate(v)
        v = ts.Doc_tham_so(mTien_to & "_den_ngay")
        If IsDate(v) Then dtpDen_ngay.Value = CDate(v)
        ' The limit is shown exactly as stored. Save checks it later.
        txtGioi_han.Text = ts.Doc_tham_so(mTien_to & "_gioi_han")
    End Sub

    Private Sub Luu(ByVal ID_tham_so As String, ByVal Gia_tri As String)
        ' The update is tried first, and a return of 0 sends the value to an insert instead. So
        ' the first save of a prefix creates its three rows, and later saves overwrite them.
        If New ThamSoHeThong_BLL().Update_ThamSoHeThong(ID_tham_so, Gia_tri, gobjUser.UserName) = 0 Then
            Call New DanhMuc_BLL().DanhMuc_Insert("htThamSoHeThong", "ID_tham_so", ID_tham_so, "Gia_tri", Gia_tri, "ID_ph", gID_ph)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' Only the date parts are compared, so an end date equal to the start date passes. Or
            ' evaluates both sides; an empty or non-numeric limit such as "" fails.
            If dtpDen_ngay.Value.Date < dtpTu_ngay.Value.Date Or Not IsNumeric(txtGioi_han.Text) Then
                Thongbao("Ngày kết thúc phải sau ngày bắt đầu và giới hạn phải là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The dates are written year-month-day, a form that Load reads back with IsDate and
            ' CDate.
            Luu(mTien_to & "_tu_ngay", dtpTu_ngay.Value.ToString("yyyy-MM-dd"))
            Luu(mTien_to & "_den_ngay", dtpDen_ngay.Value.ToString("yyyy-MM-dd"))
            ' The three values are stored by three separate calls. If a later call throws, the
            ' earlier values are already written and the form stays open.
            Luu(mTien_to & "_gioi_han", txtGioi_han.Text.Trim)
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
