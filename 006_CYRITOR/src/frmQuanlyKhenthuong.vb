''' <summary>Rewards (menu 4211) of the staff member picked.</summary>
Public Class frmQuanlyKhenthuong
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuaTrinhKhenThuong As New QuaTrinhKhenThuong
        AddTab("Khen thưởng", ctlQuaTrinhKhenThuong, AddressOf ctlQuaTrinhKhenThuong.Load_QuaTrinhKhenThuong)
        Me.Name = "frmQuanlyKhenthuong"
        Me.Text = "Khen thưởng"
    End Sub
End Class
