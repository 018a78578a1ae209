''' <summary>Staff list (menu 4203): the staff of the user's departments and the main data of the one picked.</summary>
Public Class frmDanhSachNhanSu
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlThongTinChinh As New ThongTinChinh
        AddTab("Thông tin chính", ctlThongTinChinh, AddressOf ctlThongTinChinh.Load_ThongTinChinh)
        Dim ctlThongTinChinhTri As New ThongTinChinhTri
        AddTab("Thông tin chính trị", ctlThongTinChinhTri, AddressOf ctlThongTinChinhTri.Load_ThongTinChinhTri)
        Me.Name = "frmDanhSachNhanSu"
        Me.Text = "Danh sách nhân sự"
    End Sub
End Class
