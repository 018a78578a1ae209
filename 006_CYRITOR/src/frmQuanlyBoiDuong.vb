''' <summary>Further training courses (menu 4209) of the staff member picked.</summary>
Public Class frmQuanlyBoiDuong
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuaTrinhBoiDuongNghiepVu As New QuaTrinhBoiDuongNghiepVu
        AddTab("Bồi dưỡng nghiệp vụ", ctlQuaTrinhBoiDuongNghiepVu, AddressOf ctlQuaTrinhBoiDuongNghiepVu.Load_QuaTrinhBoiDuongNghiepVu)
        Me.Name = "frmQuanlyBoiDuong"
        Me.Text = "Bồi dưỡng"
    End Sub
End Class
