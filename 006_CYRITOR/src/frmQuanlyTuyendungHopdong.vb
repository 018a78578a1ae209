''' <summary>Recruitment and contracts (menu 4205) of the staff member picked.</summary>
Public Class frmQuanlyTuyendungHopdong
    Inherits frmQuanLyTheoCanBo

    ''' <summary>
    ''' Tabs appear in the order of the AddTab calls. Each one gets a title, its control, and a
    ''' loader that takes the staff ID.
    ''' </summary>
    Public Sub New()
        Dim ctlThongTinTuyenDung As New ThongTinTuyenDung
        AddTab("Tuyển dụng", ctlThongTinTuyenDung, AddressOf ctlThongTinTuyenDung.Load_ThongTinTuyenDung)
        Dim ctlHopDong As New HopDong
        AddTab("Hợp đồng", ctlHopDong, AddressOf ctlHopDong.Load_ThongTin_HopDong)
        Me.Name = "frmQuanlyTuyendungHopdong"
        Me.Text = "Tuyển dụng - hợp đồng"
    End Sub
End Class
