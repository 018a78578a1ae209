Imports GarviLin.BLL.Business
''' <summary>Adds a class: name, system, faculty, cohort, years and specialisation.</summary>
Public Class frmLop
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTen_lop As New TextBox
    Friend WithEvents cmbID_he As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents cmbID_khoa As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents txtKhoa_hoc As New TextBox
    Friend WithEvents txtNien_khoa As New TextBox
    Friend WithEvents cmbID_chuyen_nganh As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents cmdSave As New Button With {.Text = "Lưu"}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng"}

    Public Sub New()
        Text = "Thêm lớp"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 290)
        ' Captions and boxes are paired by index, so both arrays must keep the same order and a
        ' length of six.
        Dim captions() As String = {"Tên lớp", "Hệ đào tạo", "Khoa", "Khóa học", "Niên khóa", "Chuyên ngành"}
        Dim boxes() As Control = {txtTen_lop, cmbID_he, cmbID_khoa, txtKhoa_hoc, txtNien_khoa, cmbID_chuyen_nganh}
        For i As Integer = 0 To 5
            Controls.Add(New Label With {.Text = captions(i), .Location = New Point(15, 20 + i * 35), .AutoSize = True})
            ' Rows are 35 px apart. Row i puts its label at y 20 + 35i and its box at 16 + 35i, so
            ' the last row (i = 5) sits at 195/191, clear of the buttons at 245.
            boxes(i).SetBounds(120, 16 + i * 35, 280, 24)
            Controls.Add(boxes(i))
        Next
        cmdSave.SetBounds(200, 245, 95, 30)
        cmdClose.SetBounds(305, 245, 95, 30)
        Controls.AddRange(New Control() {cmdSave, cmdClose})
    End Sub

    Private Sub frmLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Danh_muc(cmbID_he, "svHe", "ID_he", "Ten_he")
        Danh_muc(cmbID_khoa, "svKhoa", "ID_khoa", "Ten_khoa")
        Danh_muc(cmbID_chuyen_nganh, "svChuyenNganh", "ID_chuyen_nganh", "Chuyen_nganh")
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Nothing is inserted unless the name, the cohort and all three combos are filled.
            ' Nien_khoa may stay empty.
            If txtTen_lop.Text.Trim = "" OrElse cmbID_he.SelectedIndex < 0 OrElse cmbID_khoa.SelectedIndex < 0 OrElse _
               cmbID_chuyen_nganh.SelectedIndex < 0 OrElse Not IsNumeric(txtKhoa_hoc.Text) Then
                Thongbao("Bạn phải nhập tên lớp, khóa học và chọn hệ, khoa, chuyên ngành !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' IsNumeric also passes text that CInt rounds or cannot hold. For example, 15.6 is
            ' stored as 16, and a huge number overflows into the Catch.
            Call New Lop_BLL().Insert_Lop(txtTen_lop.Text.Trim, CInt(cmbID_he.SelectedValue), CInt(cmbID_khoa.SelectedValue), CInt(txtKhoa_hoc.Text), _
                                     txtNien_khoa.Text.Trim, CInt(cmbID_chuyen_nganh.SelectedValue))
            ' The log and success message follow the insert, so a failing insert logs nothing and
            ' the form stays open with the error shown.
            SaveLog(LoaiSuKien.Them, "Thêm lớp " & txtTen_lop.Text.Trim)
            Thongbao("Đã thêm lớp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
