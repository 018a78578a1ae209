''' <summary>Rewards (menu 4211) of the staff member picked, and a reward decision for many people.</summary>
Public Class frmQuanlyKhenthuong
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuaTrinhKhenThuong As New QuaTrinhKhenThuong
        AddTab("Khen thưởng", ctlQuaTrinhKhenThuong, AddressOf ctlQuaTrinhKhenThuong.Load_QuaTrinhKhenThuong)
        Dim ctlNhieuNguoi As New QuaTrinhKhenThuongNhieuNguoi
        AddTab("Khen thưởng nhiều người", ctlNhieuNguoi, AddressOf ctlNhieuNguoi.Load_QuaTrinhKhenThuong, Function() ctlQuaTrinhKhenThuong.txtSo_QD_khen_thuong.Text)
        Me.Name = "frmQuanlyKhenthuong"
        Me.Text = "Khen thưởng"
    End Sub
End Class
