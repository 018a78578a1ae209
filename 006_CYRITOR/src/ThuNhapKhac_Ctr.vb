' Shows and edits the other-income record of one staff member, using a grid of stored rows and a
' group of input text boxes. Load_ThuNhapKhac must run first: it stores the staff ID in
' mID_can_bo, which save and delete both use, and it binds the grid to a DataView that the other
' handlers cast back from DataSource. The Add and Edit flags are set by the add and edit buttons.
' They decide whether saving inserts or updates, and while either one is set, grid clicks stop
' copying rows into the text boxes. Cancel and a successful save clear both flags and bring back
' the browsing buttons.
Imports ThienAn.BLL
Imports ThienAn.Entity
Public Class ThuNhapKhac_Ctr
    ''' <summary>
    ''' Zero means no staff member is loaded yet; cmdSave refuses to save while this is zero or
    ''' less.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    Dim id_thu_nhap_khac As Integer = 0
    ''' <summary>
    ''' The handlers keep at most one of Add and Edit True: add sets Add and clears Edit, edit does
    ''' the reverse, and cancel or a completed save clears both.
    ''' </summary>
    Dim Add As Boolean = False
    Dim Edit As Boolean = False
    Private Sub Load_danh_muc()
        ' Runs on every reload, so access rights are applied again to the four buttons each time
        ' data is loaded.
        mdlCommon.SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
    End Sub
#Region "HÀM LOAD DỮ LIỆU TỪ DATABASE"
    ''' <summary>
    ''' Fills the grid for one staff member and shows the row count. Any failure is shown as a
    ''' message rather than thrown; mID_can_bo is already set by then, so later saves still target
    ''' this ID.
    ''' </summary>
    Public Sub Load_ThuNhapKhac(ByVal ID_can_bo As Integer)
        Try
            Load_danh_muc()
            Dim thu_nhap_khac As DataTable
            Dim thunhapkhacBLL As New ThienAn.BLL.Business.ThuNhapKhac_BLL 'Khai báo đối tượng bll
            ' The inputs stay locked until add or edit is pressed.
            mdlCommon.Enable_control(GroupBox1, False)
            mdlCommon.SetUpDataGridView(grdViewThuNhapKhac)
            mID_can_bo = ID_can_bo
            thu_nhap_khac = thunhapkhacBLL.Load_ThuNhapKhac(ID_can_bo)
            ' The grid is bound to the DefaultView rather than the table because delete, cell
            ' click and check-all all read DataSource back as a DataView.
            grdViewThuNhapKhac.DataSource = thu_nhap_khac.DefaultView
            lblTong_so.Text = CStr(thu_nhap_khac.DefaultView.Count)
            lblThong_tin_nhan_su.Text = mdlCommon.gThong_tin_nhan_su
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "CÁC HÀM THAO TÁC DỮ LIỆU"
    ''' <summary>
    ''' True shows only Save and Cancel for editing; False shows only Add, Edit and Delete for
    ''' browsing, so the two button sets never appear together.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        cmdSave.Visible = Status
        cmdCancel.Visible = Status
        cmdAdd.Visible = Not Status
        cmdEdit.Visible = Not Status
        cmdDelete.Visible = Not Status
    End Sub
    ''' <summary>
    ''' Builds an entity from one grid row. A DBNull ID converts to "", so it is skipped and the
    ''' entity keeps its default; text columns copy DBNull as "". Non-numeric ID text makes CInt
    ''' throw, and the caller shows that as a message.
    ''' </summary>
    Private Function Converting(ByVal drThuNhapKhac As DataRow) As Entity.ThuNhapKhac
        Try
            Dim thunhapkhacEntity As New Entity.ThuNhapKhac
            If drThuNhapKhac("id_thu_nhap_khac").ToString <> "" Then thunhapkhacEntity.id_thu_nhap_khac = CInt(drThuNhapKhac("id_thu_nhap_khac").ToString)
            If drThuNhapKhac("ID_can_bo").ToString <> "" Then thunhapkhacEntity.ID_can_bo = CInt(drThuNhapKhac("ID_can_bo").ToString)
            thunhapkhacEntity.cac_nguon_khac = drThuNhapKhac("cac_nguon_khac").ToString
            thunhapkhacEntity.nha_duoc_cap = drThuNhapKhac("nha_duoc_cap").ToString
            thunhapkhacEntity.nha_duoc_cap_dien_tich = drThuNhapKhac("nha_duoc_cap_dien_tich").ToString
            thunhapkhacEntity.nha_mua = drThuNhapKhac("nha_mua").ToString
            thunhapkhacEntity.nha_mua_dien_tich = drThuNhapKhac("nha_mua_dien_tich").ToString
            thunhapkhacEntity.dat_duoc_cap_dien_tich = drThuNhapKhac("dat_duoc_cap_dien_tich").ToString
            thunhapkhacEntity.dat_mua_dien_tich = drThuNhapKhac("dat_mua_dien_tich").ToString
            thunhapkhacEntity.dat_san_xuat_kinh_doanh = drThuNhapKhac("dat_san_xuat_kinh_doanh").ToString
            thunhapkhacEntity.luong_gia_dinh = drThuNhapKhac("luong_gia_dinh").ToString
            Return thunhapkhacEntity
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ' Thêm mới
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add = True
        Edit = False
        Visible_Control(True)
        mdlCommon.Enable_control(GroupBox1, True)
        ' The inputs are cleared so a new record starts blank.
        mdlCommon.Clear_value_control(GroupBox1)
    End Sub
    ' Chỉnh sửa
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Add = False
        Edit = True
        ' The text boxes are not cleared, so whatever the last grid click loaded becomes the
        ' starting point for the update.
        Visible_Control(True)
        mdlCommon.Enable_control(GroupBox1, True)
    End Sub
    ' Thao tác huỷ bỏ
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The typed values are not reverted; they stay in the boxes until the next grid click or
        ' add.
        Visible_Control(False)
        mdlCommon.Enable_control(GroupBox1, False)
        Add = False
        Edit = False
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            txtCacNguonKhac.Focus()
            Visible_Control(False)
            mdlCommon.Enable_control(GroupBox1, False)
            Dim bll As New ThienAn.BLL.Business.ThuNhapKhac_BLL
            Dim dtData As DataView
            dtData = grdViewThuNhapKhac.DataSource
            ' Every row in the view is removed, not only the selected ones. The loop runs
            ' backwards because deleting a DataRowView drops it from the current view and shifts
            ' later indices. With 3 rows it deletes 2, 1 and then 0, and each index stays valid; a
            ' forward loop would skip rows.
            For I As Integer = dtData.Count - 1 To 0 Step -1
                dtData(I).Delete()
            Next
            ' The database delete is keyed by staff ID, which matches the grid since it only holds
            ' that staff member's rows.
            bll.Delete_ThuNhapKhac(mID_can_bo)
            mdlMsg.Thongbao("Bạn đã xoá thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            grdViewThuNhapKhac.DataSource = dtData
            ' The view excludes deleted rows, so this shows what remains after the loop.
            lblTong_so.Text = CStr(dtData.Count)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ' Thao tác lưu đối tượng
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If mID_can_bo > 0 Then
                Dim thunhapkhacEntity As New ThienAn.Entity.Entity.ThuNhapKhac
                Dim thunhapkhacBLL As New ThienAn.BLL.Business.ThuNhapKhac_BLL
                thunhapkhacEntity.ID_can_bo = mID_can_bo
                thunhapkhacEntity.cac_nguon_khac = txtCacNguonKhac.Text
                thunhapkhacEntity.nha_duoc_cap = txtNhaDuocCap.Text
                thunhapkhacEntity.nha_duoc_cap_dien_tich = txtNhaDuocCapDienTich.Text
                thunhapkhacEntity.nha_mua = txtNhaTuMua.Text
                thunhapkhacEntity.nha_mua_dien_tich = txtNhaTuMuaDienTich.Text
                thunhapkhacEntity.dat_duoc_cap_dien_tich = txtDatODienTich.Text
                thunhapkhacEntity.dat_mua_dien_tich = txtDatTuMuaDienTich.Text
                thunhapkhacEntity.dat_san_xuat_kinh_doanh = txtDatSXKD.Text
                thunhapkhacEntity.luong_gia_dinh = txtLuongGiaDinh.Text
                ' Insert first reloads the stored rows, so a staff member keeps a single record.
                ' If any row already exists, only a message is shown, but the reload and reset
                ' below still run.
                If Add = True Then
                    ' Thêm mới
                    Dim dtTemp As New DataTable
                    Dim thunhapkhacBLL1 As New ThienAn.BLL.Business.ThuNhapKhac_BLL 'Khai báo đối tượng bll
                    dtTemp = thunhapkhacBLL1.Load_ThuNhapKhac(mID_can_bo)
                    If dtTemp.Rows.Count > 0 Then
                        mdlMsg.Thongbao("Đã tồn tại thông tin thu nhập khác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        thunhapkhacBLL.Insert_ThuNhapKhac(thunhapkhacEntity)
                        mdlMsg.Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If

                ElseIf Edit = True Then
                    ' The entity carries ID_can_bo but no id_thu_nhap_khac, so this code
                    ' identifies the update by staff ID alone.
                    thunhapkhacBLL.Update_ThuNhapKhac(thunhapkhacEntity)
                    mdlMsg.Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                ' The reload locks the inputs and rebinds the grid. This also runs when neither
                ' flag was set, in which case nothing is saved.
                Load_ThuNhapKhac(mID_can_bo)
                Visible_Control(False)
                Add = False
                Edit = False
            Else
                mdlMsg.Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ' Thao tác trên lưới
    Private Sub grdViewBaoHiemQuaTrinh_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewThuNhapKhac.CellClick
        Try
            ' Clicks are ignored while adding or editing, so typed values are not overwritten by a
            ' row.
            If Add = False And Edit = False Then
                If Not (grdViewThuNhapKhac Is Nothing) AndAlso Not (grdViewThuNhapKhac.CurrentRow Is Nothing) Then
                    Dim dtData As DataView = grdViewThuNhapKhac.DataSource
                    Dim Current As Integer = 0
                    ' The grid row index is used directly as a DataView index, which lines up
                    ' because the grid is bound to that same view.
                    Current = grdViewThuNhapKhac.CurrentRow.Index
                    If Current >= 0 Then
                        Dim dtbData As DataView = grdViewThuNhapKhac.DataSource
                        Dim thunhapkhacEntity As New ThienAn.Entity.Entity.ThuNhapKhac
                        thunhapkhacEntity = Converting(dtbData(Current).Row)
                        txtCacNguonKhac.Text = thunhapkhacEntity.cac_nguon_khac
                        txtNhaDuocCap.Text = thunhapkhacEntity.nha_duoc_cap
                        txtNhaDuocCapDienTich.Text = thunhapkhacEntity.nha_duoc_cap_dien_tich
                        txtNhaTuMua.Text = thunhapkhacEntity.nha_mua
                        txtNhaTuMuaDienTich.Text = thunhapkhacEntity.nha_mua_dien_tich
                        txtDatODienTich.Text = thunhapkhacEntity.dat_duoc_cap_dien_tich
                        txtDatTuMuaDienTich.Text = thunhapkhacEntity.dat_mua_dien_tich
                        txtDatSXKD.Text = thunhapkhacEntity.dat_san_xuat_kinh_doanh
                        txtLuongGiaDinh.Text = thunhapkhacEntity.luong_gia_dinh
                    End If
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If Not (grdViewThuNhapKhac.DataSource Is Nothing) Then
                Dim dtbData As DataView = grdViewThuNhapKhac.DataSource
                For I As Integer = 0 To dtbData.Count - 1
                    ' This needs a Chon column in the loaded data; without one, the exception is
                    ' shown as a message.
                    dtbData(I).Item("Chon") = chkAll.Checked
                Next
                ' The same view is assigned back to DataSource after its values have been set.
                grdViewThuNhapKhac.DataSource = dtbData

            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Export stops early with a notice when no data has been bound yet.
            If (grdViewThuNhapKhac.DataSource Is Nothing) Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim c1Excel As New ThienAn.UniLibrary.ExportToExcel()
            c1Excel.ExportFromDataGridViewToExcel(grdViewThuNhapKhac, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Loading the form fetches nothing; data only arrives when Load_ThuNhapKhac is called with a
    ''' staff ID.
    ''' </summary>
    Private Sub ThuNhapKhac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
