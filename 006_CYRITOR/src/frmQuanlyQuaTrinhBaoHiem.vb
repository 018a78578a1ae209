''' <summary>Insurance periods (menu 4206) of the staff member picked.</summary>
Public Class frmQuanlyQuaTrinhBaoHiem
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlBaoHiem As New BaoHiem
        AddTab("Bảo hiểm", ctlBaoHiem, AddressOf ctlBaoHiem.Load_BaoHiemQuaTrinh)
        Me.Name = "frmQuanlyQuaTrinhBaoHiem"
        Me.Text = "Quá trình bảo hiểm"
    End Sub
End Class
