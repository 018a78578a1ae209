''' <summary>Disciplinary measures (menu 4212) of the staff member picked, and a disciplinary decision for many people.</summary>
Public Class frmQuanlyKyluat
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuaTrinhKyLuat As New QuaTrinhKyLuat
        AddTab("Kỷ luật", ctlQuaTrinhKyLuat, AddressOf ctlQuaTrinhKyLuat.Load_QuaTrinhKyLuat)
        Dim ctlNhieuNguoi As New QuaTrinhKyLuatNhieuNguoi
        AddTab("Kỷ luật nhiều người", ctlNhieuNguoi, AddressOf ctlNhieuNguoi.Load_QuaTrinhKyLuat, Function() ctlQuaTrinhKyLuat.txtSo_QD_ky_luat.Text)
        Me.Name = "frmQuanlyKyluat"
        Me.Text = "Kỷ luật"
    End Sub
End Class
