''' <summary>Party membership (menu 4214): political data and Party/union posts of the staff member picked.</summary>
Public Class frmQuanlyDangVien
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlThongTinChinhTri As New ThongTinChinhTri
        AddTab("Thông tin chính trị", ctlThongTinChinhTri, AddressOf ctlThongTinChinhTri.Load_ThongTinChinhTri)
        Dim ctlQuaTrinhDangDoan As New QuaTrinhDangDoan
        AddTab("Chức vụ Đảng - đoàn thể", ctlQuaTrinhDangDoan, AddressOf ctlQuaTrinhDangDoan.Load_QuaTrinhDangDoan)
        Me.Name = "frmQuanlyDangVien"
        Me.Text = "Đảng viên"
    End Sub
End Class
