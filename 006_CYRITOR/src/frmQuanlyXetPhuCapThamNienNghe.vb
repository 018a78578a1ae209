''' <summary>Seniority allowance (menu 4303) of the staff member picked.</summary>
Public Class frmQuanlyXetPhuCapThamNienNghe
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlPhuCapThamNienNghe As New PhuCapThamNienNghe
        ' AddTab receives the control together with its Load_ThongTinPhuCapThamNienHienTai method,
        ' as a delegate bound to that same control instance.
        AddTab("Phụ cấp thâm niên nghề", ctlPhuCapThamNienNghe, AddressOf ctlPhuCapThamNienNghe.Load_ThongTinPhuCapThamNienHienTai)
        Me.Name = "frmQuanlyXetPhuCapThamNienNghe"
        Me.Text = "Xét phụ cấp thâm niên nghề"
    End Sub
End Class
