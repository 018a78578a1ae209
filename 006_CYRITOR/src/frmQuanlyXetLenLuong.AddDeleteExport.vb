' Event handlers for a form that adds and removes pending records for each checked row in
' grdQuanlyLuongHienTai and grdQuanlyLuongSapLen, filters and edits the processed records in
' grdLuongDaXet, and exports grids to Excel. Each grid is bound to a DataView, and every handler
' reads that view back from DataSource and works on it row by row. Two stored tables,
' mdtXetLenLuong and mdtLuongDaXet, are the source for the filter handlers, which bind filtered
' copies. btnDelete_Click therefore also deletes from mdtXetLenLuong so that a later filter does
' not bring the removed rows back. Row selection writes mID_can_bo, mID_can_bo1 and
' gThong_tin_nhan_su for other code in the class to read.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.UniLibrary
Partial Public Class frmQuanlyXetLenLuong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves each row checked in the "Chon" column of grdQuanlyLuongHienTai as a XetLenLuong
    ''' record, but only when CheckInputData passes. The period comes from the three review combos,
    ''' and the row's current values fill the *_cu fields.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Dim mdv As DataView = grdQuanlyLuongHienTai.DataSource
            If mdv Is Nothing Then Exit Sub

            If CheckInputData() Then
                txtHo_ten.Focus()
                Dim mXetLenLuong As New Entity.XetLenLuong
                Dim mXetLenLuong_BLL As New XetLenLuong_BLL
                For idx As Integer = 0 To mdv.Count - 1
                    If mdv(idx)("Chon") Then
                        mXetLenLuong.Bac_luong_cu = mdv(idx)("Bac_luong")
                        ' CInt on the combo text throws if the text is empty or not numeric. The
                        ' Catch below then shows the message and stops the loop.
                        mXetLenLuong.Dot_xet = CInt(cmbDotXet.Text)
                        mXetLenLuong.He_so_luong_cu = mdv(idx)("He_so_luong")
                        mXetLenLuong.ID_can_bo = mdv(idx)("ID_can_bo")
                        mXetLenLuong.ID_ngach_luong = mdv(idx)("ID_ngach_luong")
                        mXetLenLuong.Nam_xet = CInt(cmbNamXet.Text)

                        mXetLenLuong.Ngay_huong_luong_cu = mdv(idx)("Ngay_huong_luong")
                        mXetLenLuong.Phan_tram_huong_luong_cu = mdv(idx)("Phan_tram_huong_luong")
                        mXetLenLuong.So_tien_luong_cu = mdv(idx)("So_tien_luong")

                        mXetLenLuong.Thang_xet = CInt(cmbThangXet.Text)

                        mXetLenLuong.Ngay_huong_luong_moi = CDate(mdv(idx)("Ngay_huong_luong_moi"))
                        mXetLenLuong.Ngay_xet_len_luong_moi = CDate(mdv(idx)("Ngay_xet_luong_moi"))

                        ' An empty cell is DBNull, whose ToString is "", so it is stored as 0. For
                        ' example, an empty cell gives 0 and a cell holding 5 gives 5.
                        If mdv(idx)("Phan_tram_vuot_khung_moi").ToString <> "" Then
                            mXetLenLuong.Phan_tram_vuot_khung_moi = mdv(idx)("Phan_tram_vuot_khung_moi")
                        Else
                            mXetLenLuong.Phan_tram_vuot_khung_moi = 0
                        End If

                        ' The call's return value replaces the entity, so the fields set above are
                        ' its input and the saved record is whatever it returns.
                        mXetLenLuong = Get_ThongTin_BacLuong_moi(mXetLenLuong)

                        ' Inserts when no matching record exists and updates otherwise, so adding
                        ' the same row twice overwrites the record instead of duplicating it.
                        If Not mXetLenLuong_BLL.CheckExist_hrXetLenLuong(mXetLenLuong) Then
                            mXetLenLuong_BLL.Insert_XetLenLuong(mXetLenLuong)
                        Else
                            mXetLenLuong_BLL.Update_XetLenLuong(mXetLenLuong)
                        End If
                    End If
                Next
                ' Reruns the search so the grids reload with the records just saved.
                cmdSearch_Click(sender, e)
                Thongbao("Bạn đã thêm thành công danh sách sắp lên lương !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' Setting this to False raises chkAll_CheckedChanged, which clears "Chon" on every
                ' visible row, but only if the box was checked before.
                chkAll.Checked = False
            End If
        Catch ex As Exception
            ' Records saved before a failing row stay saved, because each one is written on its
            ' own as the loop goes.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every checked row of grdQuanlyLuongSapLen through the BLL, from the bound view and
    ''' from the stored mdtXetLenLuong. It then reports whether anything was selected.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Dim mdv As DataView = grdQuanlyLuongSapLen.DataSource
            If mdv Is Nothing Then Exit Sub
            Dim mXetLenLuong As New Entity.XetLenLuong
            Dim mXetLenLuong_BLL As New XetLenLuong_BLL
            Dim mchk As Boolean = False
            ' The loop runs backwards because deleting a row from the view shifts the later
            ' indices. For example, with rows 1 and 3 checked, row 3 goes first and row 1 keeps
            ' its index.
            For idx As Integer = mdv.Count - 1 To 0 Step -1
                txtHo_ten.Focus()
                If mdv(idx)("Chon") Then
                    ' These five values form the key passed to Delete_XetLenLuong. The entity is
                    ' reused, and each of them is overwritten for every checked row.
                    mXetLenLuong.ID_can_bo = mdv(idx)("ID_can_bo")
                    mXetLenLuong.ID_ngach_luong = mdv(idx)("ID_ngach_luong")
                    mXetLenLuong.Nam_xet = mdv(idx)("Nam_xet")
                    mXetLenLuong.Thang_xet = mdv(idx)("Thang_xet")
                    mXetLenLuong.Dot_xet = mdv(idx)("Dot_xet")
                    mXetLenLuong_BLL.Delete_XetLenLuong(mXetLenLuong)
                    ' A filtered list is a copy, so the matching row is also removed from the
                    ' stored table that later filters start from.
                    If mdtXetLenLuong IsNot Nothing AndAlso mdv.Table IsNot mdtXetLenLuong Then
                        ' The filter matches on four numeric keys, and ID_ngach_luong is compared
                        ' separately with Equals, which needs the same boxed type and value. This
                        ' block must run before mdv(idx).Delete(), because a deleted row's values
                        ' can no longer be read.
                        For Each mRow As DataRow In mdtXetLenLuong.Select("ID_can_bo=" & mdv(idx)("ID_can_bo").ToString & " And Nam_xet=" & mdv(idx)("Nam_xet").ToString & " And Thang_xet=" & mdv(idx)("Thang_xet").ToString & " And Dot_xet=" & mdv(idx)("Dot_xet").ToString)
                            If mRow("ID_ngach_luong").Equals(mdv(idx)("ID_ngach_luong")) Then mRow.Delete()
                        Next
                    End If
                    ' When the view sits directly on mdtXetLenLuong, the check above is skipped
                    ' and this delete alone removes the row from the stored table.
                    mdv(idx).Delete()
                    mchk = True
                End If
            Next
            ' mchk stays False when no row was checked, so the user is told nothing was selected
            ' instead of seeing a success message.
            If Not mchk Then
                Thongbao("Bạn chưa chọn bản ghi nào để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã xóa thành công danh sách sắp lên lương !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            ' Unchecking this raises chkAll1_CheckedChanged, which clears "Chon" on the rows that
            ' remain.
            chkAll1.Checked = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets "Chon" to the box's state on each row of the current view. When a filter is applied,
    ''' only the visible rows change.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim mdv As DataView = grdQuanlyLuongHienTai.DataSource
            If mdv Is Nothing Then Exit Sub

            For idx As Integer = 0 To mdv.Count - 1
                mdv(idx)("Chon") = chkAll.Checked
            Next
            grdQuanlyLuongHienTai.DataSource = mdv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same as chkAll_CheckedChanged, applied to grdQuanlyLuongSapLen.
    ''' </summary>
    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Try
            Dim mdv As DataView = grdQuanlyLuongSapLen.DataSource
            If mdv Is Nothing Then Exit Sub

            For idx As Integer = 0 To mdv.Count - 1
                mdv(idx)("Chon") = chkAll1.Checked
            Next
            grdQuanlyLuongSapLen.DataSource = mdv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters a copy of mdtLuongDaXet, so ticks made in grdLuongDaXet never reach the stored table
    ''' and are lost on the next filter. If the table has no rows, the grid keeps its current
    ''' source.
    ''' </summary>
    Private Sub cmbNam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam.SelectedIndexChanged, cmbThang.SelectedIndexChanged, cmbDot.SelectedIndexChanged
        Try
            Try
                If mdtLuongDaXet Is Nothing Then Exit Sub
                Dim mdv As DataView = mdtLuongDaXet.Copy.DefaultView
                If Not mdv Is Nothing AndAlso mdv.Count > 0 Then
                    ' "1=1" lets every clause start with " And". For example, with only cmbThang
                    ' set to 3, the filter is "1=1 And Thang_xet=3", which matches all years and
                    ' rounds.
                    Dim mString As String = "1=1"
                    If cmbNam.Text <> "" Then mString &= " And Nam_xet=" & cmbNam.Text
                    If cmbThang.Text <> "" Then mString &= " And Thang_xet=" & cmbThang.Text
                    If cmbDot.Text <> "" Then mString &= " And Dot_xet=" & cmbDot.Text
                    mdv.RowFilter = mString
                    grdLuongDaXet.DataSource = mdv
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shows cmdAddQDXetLenLuong on the TabXetLenLuong tab and cmdUpdate_ngay_xet on any other tab,
    ''' so only one of the two buttons is visible at a time.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Try
            If TabControl1.SelectedTab.Name = "TabXetLenLuong" Then
                cmdAddQDXetLenLuong.Visible = True
                cmdUpdate_ngay_xet.Visible = False
            Else
                cmdAddQDXetLenLuong.Visible = False
                cmdUpdate_ngay_xet.Visible = True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sends every checked row of grdLuongDaXet to Update_LuongDaXet as a new LuongDaXet entity.
    ''' All fields, old and new, are copied from the row, so edits made in the grid are what gets
    ''' written.
    ''' </summary>
    Private Sub cmdUpdate_ngay_xet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate_ngay_xet.Click
        Try
            cmdUpdate_ngay_xet.Select()
            Dim mdv As DataView = grdLuongDaXet.DataSource
            If mdv Is Nothing Then Exit Sub

            Dim mLuongDaXet_BLL As New LuongDaXet_BLL
            For idx As Integer = 0 To mdv.Count - 1
                ' "Chon" is used directly as a Boolean here, so the column must hold True or False
                ' for each row.
                If mdv(idx)("Chon") Then
                    Dim mLuongDaXet As New Entity.LuongDaXet
                    mLuongDaXet.ID_can_bo = mdv(idx)("ID_can_bo")
                    mLuongDaXet.ID_ngach_luong = mdv(idx)("ID_ngach_luong")
                    mLuongDaXet.Bac_luong_cu = mdv(idx)("Bac_luong_cu")
                    mLuongDaXet.He_so_luong_cu = mdv(idx)("He_so_luong_cu")
                    mLuongDaXet.Phan_tram_huong_luong_cu = mdv(idx)("Phan_tram_huong_luong_cu")
                    mLuongDaXet.So_tien_luong_cu = mdv(idx)("So_tien_luong_cu")
                    mLuongDaXet.Ngay_huong_luong_cu = mdv(idx)("Ngay_huong_luong_cu")
                    mLuongDaXet.Bac_luong_moi = mdv(idx)("Bac_luong_moi")
                    mLuongDaXet.He_so_luong_moi = mdv(idx)("He_so_luong_moi")
                    mLuongDaXet.Phan_tram_huong_luong_moi = mdv(idx)("Phan_tram_huong_luong_moi")
                    mLuongDaXet.So_tien_luong_moi = mdv(idx)("So_tien_luong_moi")
                    mLuongDaXet.Ngay_huong_luong_moi = mdv(idx)("Ngay_huong_luong_moi")
                    mLuongDaXet.Ly_do_len_luong = mdv(idx)("Ly_do_len_luong")
                    mLuongDaXet.Nam_xet = mdv(idx)("Nam_xet")
                    mLuongDaXet.Thang_xet = mdv(idx)("Thang_xet")
                    mLuongDaXet.Dot_xet = mdv(idx)("Dot_xet")
                    mLuongDaXet.Ghi_chu_len_luong = mdv(idx)("Ghi_chu_len_luong")
                    mLuongDaXet.Ngay_xet_len_luong_moi = mdv(idx)("Ngay_xet_len_luong_moi")
                    mLuongDaXet.ID_quyet_dinh = mdv(idx)("ID_quyet_dinh")
                    mLuongDaXet_BLL.Update_LuongDaXet(mLuongDaXet)
                End If
            Next
            Thongbao("Bạn đã nhập ngày xét lên lương thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub dtpDen_ngay_canh_bao_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDen_ngay_canh_bao.ValueChanged
        Try
            Dim i As Integer = 0
            If dtpNgay_canh_bao.Checked And dtpDen_ngay_canh_bao.Checked Then

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps mID_can_bo and gThong_tin_nhan_su in line with the selected row. It looks up the view
    ''' by the grid's CurrentRow.Index, so it assumes grid rows and view rows are in the same order.
    ''' </summary>
    Private Sub grdQuanlyLuongHienTai_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdQuanlyLuongHienTai.CellClick, grdQuanlyLuongHienTai.CellValueChanged
        Try
            Dim mdv As DataView = grdQuanlyLuongHienTai.DataSource
            If grdQuanlyLuongHienTai IsNot Nothing AndAlso grdQuanlyLuongHienTai.CurrentRow IsNot Nothing Then
                gThong_tin_nhan_su = "Mã cán bộ: " & mdv(grdQuanlyLuongHienTai.CurrentRow.Index)("Ma_can_bo").ToString & " - Họ và tên: " & mdv(grdQuanlyLuongHienTai.CurrentRow.Index)("Ho_ten").ToString
                mID_can_bo = CInt(mdv(grdQuanlyLuongHienTai.CurrentRow.Index)("ID_can_bo"))
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected row's ID_can_bo in mID_can_bo1. Any error here is caught and ignored
    ''' without a message.
    ''' </summary>
    Private Sub grdLuongDaXet_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLuongDaXet.CellClick
        Try
            Dim mdv As DataView = grdLuongDaXet.DataSource
            If grdLuongDaXet IsNot Nothing AndAlso grdLuongDaXet.CurrentRow IsNot Nothing Then
                mID_can_bo1 = CInt(mdv(grdLuongDaXet.CurrentRow.Index)("ID_can_bo"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grdQuanlyLuongSapLen filter from a copy of mdtXetLenLuong and applies the name,
    ''' status, contract and period conditions together. Status and contract are added only when
    ''' their SelectedValue is above 0. For example, name "An" with year 2 gives "1=1 And Ho_ten
    ''' like '%An%' And Nam_xet=2".
    ''' </summary>
    Private Sub cmbNamXet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNamXet.SelectedIndexChanged, cmbThangXet.SelectedIndexChanged, cmbDotXet.SelectedIndexChanged
        Try
            If mdtXetLenLuong Is Nothing Then Exit Sub
            Dim mdv As DataView = mdtXetLenLuong.Copy.DefaultView
            If Not mdv Is Nothing AndAlso mdv.Count > 0 Then
                Dim mString As String = "1=1"
                If txtHo_ten.Text <> "" Then mString &= " And Ho_ten like '%" & txtHo_ten.Text & "%'"
                If cmbTrang_thai_lam_viec.SelectedValue IsNot Nothing AndAlso cmbTrang_thai_lam_viec.SelectedValue > 0 Then
                    mString += " And ID_trang_thai_lam_viec=" & cmbTrang_thai_lam_viec.SelectedValue
                End If
                If cmbLoai_hop_dong.SelectedValue IsNot Nothing AndAlso cmbLoai_hop_dong.SelectedValue > 0 Then
                    mString += " And ID_loai_hop_dong=" & cmbLoai_hop_dong.SelectedValue
                End If

                If cmbNamXet.Text <> "" Then mString &= " And Nam_xet=" & cmbNamXet.Text
                If cmbThangXet.Text <> "" Then mString &= " And Thang_xet=" & cmbThangXet.Text
                If cmbDotXet.Text <> "" Then mString &= " And Dot_xet=" & cmbDotXet.Text
                mdv.RowFilter = mString
                grdQuanlyLuongSapLen.DataSource = mdv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcelLuongDaXet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Exports grdQuanlyLuongHienTai only when the TabXetLenLuong tab is selected; on any other tab
    ''' the click does nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            If TabControl1.SelectedTab.Name = "TabXetLenLuong" Then
                If grdQuanlyLuongHienTai.DataSource Is Nothing Then
                    Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim Export As New ExportToExcel
                Export.ExportFromDataGridViewToExcel(Me.grdQuanlyLuongHienTai, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports grdQuanlyLuongSapLen on the TabXetLenLuong tab and grdLuongDaXet on any other tab.
    ''' Each export first checks that the grid has a data source.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            If TabControl1.SelectedTab.Name = "TabXetLenLuong" Then
                If grdQuanlyLuongSapLen.DataSource Is Nothing Then
                    Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim Export As New ExportToExcel
                Export.ExportFromDataGridViewToExcel(Me.grdQuanlyLuongSapLen, Nothing, 1, 1, "Times New Roman", 12)
            Else
                If grdLuongDaXet.DataSource Is Nothing Then
                    Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim Export As New ExportToExcel
                Export.ExportFromDataGridViewToExcel(Me.grdLuongDaXet, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same update as the CellClick handler, run when the current cell or the data source changes.
    ''' Rebinding after a filter therefore refreshes mID_can_bo without a click, and when the grid
    ''' has no current row nothing is changed.
    ''' </summary>
    Private Sub grdQuanlyLuongHienTai_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdQuanlyLuongHienTai.CurrentCellChanged, grdQuanlyLuongHienTai.DataSourceChanged
        Try
            Dim mdv As DataView = grdQuanlyLuongHienTai.DataSource
            If grdQuanlyLuongHienTai IsNot Nothing AndAlso grdQuanlyLuongHienTai.CurrentRow IsNot Nothing Then
                gThong_tin_nhan_su = "Mã cán bộ: " & mdv(grdQuanlyLuongHienTai.CurrentRow.Index)("Ma_can_bo").ToString & " - Họ và tên: " & mdv(grdQuanlyLuongHienTai.CurrentRow.Index)("Ho_ten").ToString
                mID_can_bo = CInt(mdv(grdQuanlyLuongHienTai.CurrentRow.Index)("ID_can_bo"))
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
