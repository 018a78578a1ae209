''' <summary>
''' Decisions (menu 4215) of the staff member picked, of every type; the decision picked is edited
''' for everyone it names in frmSuaQuyetDinhNhieuNguoi.
''' </summary>
Public Class frmQuanlyQuyetDinh
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuyet_Dinh As New Quyet_Dinh
        AddTab("Quyết định", ctlQuyet_Dinh, Sub(ID_can_bo As Integer) ctlQuyet_Dinh.Load_data(ID_can_bo, 0))
        Dim cmdSuaNhieuNguoi As New ToolStripButton("Sửa cho nhiều người")
        ctlQuyet_Dinh.ToolStrip.Items.Add(cmdSuaNhieuNguoi)
        AddHandler cmdSuaNhieuNguoi.Click, Sub()
                                               Dim frm As New frmSuaQuyetDinhNhieuNguoi With {.SoQD = ctlQuyet_Dinh.txtSo_quyet_dinh.Text}
                                               frm.ShowDialog()
                                               ctlQuyet_Dinh.Load_data(mID_can_bo, 0)
                                           End Sub
        Me.Name = "frmQuanlyQuyetDinh"
        Me.Text = "Quyết định"
    End Sub
End Class
