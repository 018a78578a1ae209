''' <summary>Simple search (menu 4601): find a staff member by name or department and see his main data.</summary>
Public Class frmTimKiemDonGian
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlThongTinChinh As New ThongTinChinh
        AddTab("Thông tin chính", ctlThongTinChinh, AddressOf ctlThongTinChinh.Load_ThongTinChinh)
        Me.Name = "frmTimKiemDonGian"
        Me.Text = "Tìm kiếm đơn giản"
    End Sub
End Class
