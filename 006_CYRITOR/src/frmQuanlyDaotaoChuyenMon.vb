''' <summary>Professional degree courses (menu 4208) of the staff member picked.</summary>
Public Class frmQuanlyDaotaoChuyenMon
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuaTrinhDaoTao As New QuaTrinhDaoTao
        AddTab("Đào tạo chuyên môn", ctlQuaTrinhDaoTao, AddressOf ctlQuaTrinhDaoTao.Load_QuaTrinhDapTaoChuyenMon)
        Me.Name = "frmQuanlyDaotaoChuyenMon"
        Me.Text = "Đào tạo chuyên môn"
    End Sub
End Class
