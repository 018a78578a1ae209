''' <summary>Decisions (menu 4215) of the staff member picked, of every type.</summary>
Public Class frmQuanlyQuyetDinh
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuyet_Dinh As New Quyet_Dinh
        AddTab("Quyết định", ctlQuyet_Dinh, Sub(ID_can_bo As Integer) ctlQuyet_Dinh.Load_data(ID_can_bo, 0))
        Me.Name = "frmQuanlyQuyetDinh"
        Me.Text = "Quyết định"
    End Sub
End Class
