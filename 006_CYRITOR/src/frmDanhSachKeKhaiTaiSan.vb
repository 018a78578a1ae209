' A staff-list form that loads records for the departments chosen in the DonViPhongBan tree,
' filters them in memory, and writes the Ke_khai_tai_san flag for the rows the user ticks.
' Selecting a tree node or pressing Search reloads a DataView from HoSoChinh_BLL and binds it to
' the grid. Seach then builds a RowFilter on that same view and passes the filtered view to
' ThongKeNamNu. Other handlers read rows by indexing that view with the grid's CurrentRow.Index.
' Loader stays False until the first search, and cmdAdd/cmdDelete update each ticked row and then
' rerun the search.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Public Class frmDanhSachKeKhaiTaiSan

  Dim mID_can_bo As Integer = 0
  ''' <summary>
  ''' Comma-separated department IDs, seeded with "0". It is replaced on each tree selection and
  ''' extended in cmdView_Click with any ID_phong_ban of the view not already in it.
  ''' </summary>
  Dim mID_phong_ban_list As String = "0"
  Dim mID_phong_ban As Integer = 0
  ''' <summary>
  ''' Set only by cmdSearch_Click; cmdView_Click and the cell-click handler exit while it is False,
  ''' so nothing is read from the grid before data is bound.
  ''' </summary>
  Dim Loader As Boolean = False

  Private Sub frmDanhSachCanBo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Each combo is filled from the given table, value column and display column. Seach treats
    ' only a SelectedValue above 0 as a filter, so any value of 0 or below means "all".
    Danh_muc_them_dong_chon_tat_ca(cmbTrang_thai_lam_viec, "hrTrangThaiLamViec", "ID_trang_thai_lam_viec", "Trang_thai_lam_viec")
    Danh_muc_them_dong_chon_tat_ca(cmbLoai_hop_dong, "hrLoaiHopDong", "ID_loai_hop_dong", "Loai_hop_dong")
    Danh_muc_them_dong_chon_tat_ca(cmbChuc_vu_bo_nhiem, "hrChucVu", "ID_chuc_vu", "Ten_chuc_vu")

    '================================================================
    'Set up datagridview
    '================================================================
    SetUpDataGridView(grdViewDanhSachCanBo)

    '================================================================
    'Load danh mục
    '================================================================
    DonViPhongBan.Load_DonViPhongBan()
    ' The "102" here and in TruongHienThi_Select's FormatGridView call must stay the same for the
    ' column setup to match.
    TruongHienThi.Load_Truong_HienThi("102", "101,102,103")
    '================================================================
    'Set quyền truy cập
    '================================================================
    SetQuyenTruyCap(Nothing, Nothing, cmdUpdate, Nothing)
  End Sub

  Private Sub frmDanhSachCanBo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    ' Fills the whole form with a vertical gradient, 90 degrees, between the global colours; the
    ' brush is disposed once the fill is done.
    Dim brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
    e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
    brush.Dispose()
  End Sub

#Region "Danh Muc"

#Region "Đơn vị phòng ban"
  Private Sub DonViPhongBan_Select() Handles DonViPhongBan.TreeNodeDonViPhongBanSelected_
    Try
      ' Copied for cmdView_Click, but the search below reads DonViPhongBan.ID_phong_ban_list
      ' directly.
      mID_phong_ban_list = DonViPhongBan.ID_phong_ban_list
      '------------------------------------------------------------------
      'Load danh sách cán bộ
      '------------------------------------------------------------------
      cmdSearch_Click(Nothing, Nothing)
    Catch ex As Exception
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub
#End Region

#Region "Trường hiển thị"

  Private Sub TruongHienThi_Select() Handles TruongHienThi.TreeNodeTruongHienThiSelected_
    Try
      '------------------------------------------------------------------
      ' Set up các trường hiển thị
      '------------------------------------------------------------------
      Dim l_TruongHienThi As New TimKiemNangCao_BLL
      ' Applies the column layout for "102" to the grid each time a display-field node is
      ' selected.
      FormatGridView(l_TruongHienThi, "102", grdViewDanhSachCanBo)


    Catch ex As Exception
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

#End Region


#End Region


#Region "Tìm kiếm"
  Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
    Dim l_HoSoChinh_BLL As New HoSoChinh_BLL
    ' Each click fetches a fresh view, which drops the old RowFilter and Sort. Seach then
    ' reapplies the current filter controls before Loader is set.
    grdViewDanhSachCanBo.DataSource = l_HoSoChinh_BLL.Load_HoSoChinh_BoNhiemChucVu_List(DonViPhongBan.ID_phong_ban_list).DefaultView
    Seach()
    Loader = True
  End Sub
#End Region

    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Try
            cmdView.Select()
            If Loader = False Then Exit Sub
            Dim dtSource As DataView = grdViewDanhSachCanBo.DataSource
            If dtSource Is Nothing Then Exit Sub
            For i As Integer = 0 To dtSource.Count - 1
                ' Wrapping both sides in commas makes the match exact. Example: with list "0,12",
                ' ID 1 gives ",0,12,".Contains(",1,") = False, so the list becomes "0,12,1". ID 12
                ' is found, so nothing is appended.
                If ("," & mID_phong_ban_list & ",").Contains("," & dtSource(i)("ID_phong_ban") & ",") = False Then
                    mID_phong_ban_list += "," & dtSource(i)("ID_phong_ban")
                End If
            Next
            ' Grid rows and view rows share order because the grid is bound to this view. With no
            ' current row the lookup throws, and the error is shown by the Catch.
            mID_can_bo = dtSource(grdViewDanhSachCanBo.CurrentRow.Index)("ID_can_bo")
            mID_phong_ban_list = mID_phong_ban_list
            mID_phong_ban = dtSource(grdViewDanhSachCanBo.CurrentRow.Index)("ID_phong_ban")
            ' The dialog receives the whole filtered view plus the chosen ID. Its
            ' ID_phong_ban_list property is given the single department ID of the current row, not
            ' the accumulated list.
            Dim frm As New frmHoSoNhanSu(dtSource, mID_can_bo)
            frm.ID_phong_ban_list = mID_phong_ban
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Seach()
        Try
            Dim dtSource As DataView = grdViewDanhSachCanBo.DataSource
            If dtSource Is Nothing Then Exit Sub
            ' The "1=1" seed lets every condition be appended as " And ..." and shows all rows
            ' when no filter is set.
            Dim mSearch As String = "1=1"
            If txtHo_ten.Text <> "" Then
                ' Doubling single quotes keeps the typed text inside the literal. Typing O'Ha
                ' yields like '%O''Ha%', matched against either Ho_ten or Ma_can_bo.
                mSearch += " And (Ho_ten like '%" & txtHo_ten.Text.Replace("'", "''") & "%' OR Ma_can_bo like '%" & txtHo_ten.Text.Replace("'", "''") & "%')"
            End If
            ' A combo cleared by the Delete key has SelectedValue -1, so it adds no condition.
            If cmbTrang_thai_lam_viec.SelectedValue > 0 Then
                mSearch += " And ID_trang_thai_lam_viec=" & cmbTrang_thai_lam_viec.SelectedValue
            End If
            If cmbLoai_hop_dong.SelectedValue > 0 Then
                mSearch += " And ID_loai_hop_dong=" & cmbLoai_hop_dong.SelectedValue
            End If
            ' Index 0 keeps rows with Ke_khai_tai_san=1 and index 1 keeps rows with 0. Any other
            ' index, including -1, adds no condition.
            If cmbKeKhaiTaiSan.SelectedIndex = 0 Then
                mSearch += " And Ke_khai_tai_san=1"
            Else
                If cmbKeKhaiTaiSan.SelectedIndex = 1 Then
                    mSearch += " And Ke_khai_tai_san=0"
                Else
                End If

            End If
            If cmbChuc_vu_bo_nhiem.SelectedValue > 0 Then
                mSearch += " And ID_chuc_vu=" & cmbChuc_vu_bo_nhiem.SelectedValue.ToString
            End If

            ' The filter is applied in place on the bound view, so the grid and the ThongKeNamNu
            ' totals both reflect only the matching rows.
            dtSource.RowFilter = mSearch
            ThongKeNamNu.ThongKe(dtSource)
            grdViewDanhSachCanBo.DataSource = dtSource
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, it runs on CellClick. It records the clicked row's ID and shows that row
    ''' in NhanSuHienThiNhanh.
    ''' </summary>
    Private Sub grdViewDanhSachCanBo_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDanhSachCanBo.CellClick

        Try
            If Loader = False Then Exit Sub
            Dim dtSource As DataView = grdViewDanhSachCanBo.DataSource
            If dtSource Is Nothing Then Exit Sub

            mID_can_bo = dtSource(grdViewDanhSachCanBo.CurrentRow.Index)("ID_can_bo")
            '------------------------------------------
            'Load thongtin_hienthi
            '------------------------------------------
            NhanSuHienThiNhanh.Load_Thongtin_Hienthi(dtSource, grdViewDanhSachCanBo.CurrentRow.Index)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' The check covers only an unbound grid; a bound but fully filtered view still goes to
            ' the export.
            If grdViewDanhSachCanBo.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim exp As New ExportToExcel
                exp.ExportFromDataGridViewToExcel(Me.grdViewDanhSachCanBo, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#Region "In báo cáo"

    Private Sub cmdPrint_DSCB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSCB.Click
        Try
            Dim frm As New frmReportView
            Dim dtSource As DataView = grdViewDanhSachCanBo.DataSource
            ' The Sort is set on the view the grid is bound to, so the grid order also changes and
            ' later CurrentRow.Index lookups follow it. If no data is bound, the Sort line throws
            ' and the Catch shows the error.
            dtSource.Sort = "Ten_phong_ban,Ma_can_bo"
            frm.ShowDialog("DanhSachCanBo", dtSource, "DANH SÁCH CÁN BỘ", " ", " ", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Also runs for the two combos listed, so each edit or selection change refilters at once. The
    ''' other filter combos take effect when Seach next runs.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged, cmbTrang_thai_lam_viec.SelectedIndexChanged, cmbLoai_hop_dong.SelectedIndexChanged
        Try
            Seach()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbTrang_thai_lam_viec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTrang_thai_lam_viec.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Clearing index, text and value together leaves SelectedValue at -1. The index
                ' change also fires SelectedIndexChanged, which reruns Seach without this filter.
                cmbTrang_thai_lam_viec.SelectedIndex = -1
                cmbTrang_thai_lam_viec.Text = ""
                cmbTrang_thai_lam_viec.SelectedValue = -1
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbLoai_hop_dong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbLoai_hop_dong.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbLoai_hop_dong.SelectedIndex = -1
                cmbLoai_hop_dong.Text = ""
                cmbLoai_hop_dong.SelectedValue = -1
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub ThongKeNamNu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThongKeNamNu.Load

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            cmdAdd.Select()
            Dim l_HoSoChinh_BLL As New HoSoChinh_BLL
            Dim dtSource As DataView = grdViewDanhSachCanBo.DataSource
            ' With no data bound, dtSource is Nothing and this line throws; the Catch reports it.
            If dtSource.Count = 0 Then Exit Sub
            '-------------------------------------------
            'Lưu gía trị Kê khai tài sản
            '--------------------------------------------
            For i As Integer = 0 To dtSource.Count - 1
                ' The loop covers only rows visible under the current RowFilter, so ticked rows
                ' hidden by a filter are not saved. Each saved row gets True plus its
                ' Ghi_chu_ke_khai_tai_san text.
                If dtSource(i)("Chon") Then
                    l_HoSoChinh_BLL.Update_HoSoChinh_KeKhaiTaiSan(dtSource(i)("ID_can_bo"), True, dtSource(i)("Ghi_chu_ke_khai_tai_san").ToString)
                End If
            Next
            Thongbao("Bạn đã cập nhật thành công trạng thái kê khai tài sản !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Reloads from HoSoChinh_BLL so the grid shows stored values, then reapplies the
            ' filters.
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            cmdDelete.Select()
            Dim l_HoSoChinh_BLL As New HoSoChinh_BLL
            Dim dtSource As DataView = grdViewDanhSachCanBo.DataSource
            If dtSource.Count = 0 Then Exit Sub
            '-------------------------------------------
            'Xóa giá trị Kê khai tài sản
            '--------------------------------------------
            For i As Integer = 0 To dtSource.Count - 1
                If dtSource(i)("Chon") Then
                    ' Clears the flag and stores an empty note for each ticked visible row. The
                    ' success message below is shown even when no row was ticked.
                    l_HoSoChinh_BLL.Update_HoSoChinh_KeKhaiTaiSan(dtSource(i)("ID_can_bo"), False, "")
                End If
            Next
            Thongbao("Bạn đã xóa thành công trạng thái kê khai tài sản !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
