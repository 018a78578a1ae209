''' <summary>Salary and allowances (menu 4301) of the staff member picked.</summary>
Public Class frmQuanlyLuongVaPhuCap
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlLuongVaPhuCap As New LuongVaPhuCap
        AddTab("Lương và phụ cấp", ctlLuongVaPhuCap, AddressOf ctlLuongVaPhuCap.Load_ThongLuongPhuCapHienTai)
        Me.Name = "frmQuanlyLuongVaPhuCap"
        Me.Text = "Lương và phụ cấp"
    End Sub
End Class
