''' <summary>Appointments to posts and removals from them (menu 4207).</summary>
Public Class frmQuanlyBonhiemChucvu
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuaTrinhChucVu As New QuaTrinhChucVu
        ' Tabs appear in the order of these AddTab calls. Each uses the staff-ID loader, so it
        ' loads once for each staff member picked.
        AddTab("Bổ nhiệm chức vụ", ctlQuaTrinhChucVu, AddressOf ctlQuaTrinhChucVu.Load_QuaTrinhChucVu)
        Dim ctlQuaTrinhMienNhiemChucVu As New QuaTrinhMienNhiemChucVu
        AddTab("Miễn nhiệm chức vụ", ctlQuaTrinhMienNhiemChucVu, AddressOf ctlQuaTrinhMienNhiemChucVu.Load_QuaTrinhMienNhiemChucVu)
        Me.Name = "frmQuanlyBonhiemChucvu"
        Me.Text = "Bổ nhiệm chức vụ"
    End Sub
End Class
