''' <summary>Yearly evaluations (menu 4216) of the staff member picked.</summary>
Public Class frmKetQuaDanhGia
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlDanhGiaCanBoControl As New DanhGiaCanBoControl
        AddTab("Đánh giá", ctlDanhGiaCanBoControl, AddressOf ctlDanhGiaCanBoControl.Load_QuaTrinhDanhGia)
        Me.Name = "frmKetQuaDanhGia"
        Me.Text = "Kết quả đánh giá"
    End Sub
End Class
