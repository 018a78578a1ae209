' Handles the allowance-history and salary-scale inputs of the staff salary control. The
' add/update and delete buttons send the history record to PhuCapQuaTrinh_BLL and then refresh the
' grid, whose DataSource must be a DataView. Combo-box changes look up default coefficients in the
' catalogue tables and write them into text boxes. The TextChanged handlers of those text boxes
' then recompute amounts, but only while Loader is True. The handlers share mID_can_bo,
' mID_phu_cap_qua_trinh and mBac_luong_qua_trinh, which hold the current employee, the picked
' history row and the salary step to restore.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Partial Public Class LuongVaPhuCap
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs the input check first and stops if it fails. It then fills an entity from the form. An
    ''' unchecked date picker gives Nothing, and a blank coefficient or percentage gives 0. Other
    ''' text is converted implicitly, so non-numeric text throws and ends in the Catch message.
    ''' </summary>
    Private Sub btnThemPhuCapQuaTrinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemPhuCapQuaTrinh.Click
        Try

            If Not CheckInputData_PhuCapQuaTrinh() Then Exit Sub
            Dim pobjPhuCapQuaTrinh As New GarviLin.Entity.Entity.PhuCapQuaTrinh
            Dim pobjPhuCapQuaTrinh_bll As New GarviLin.BLL.Business.PhuCapQuaTrinh_BLL
            pobjPhuCapQuaTrinh.CreateUserName = gobjUser.UserName
            If dtpTu_ngay_phu_cap_qua_trinh.Checked Then
                pobjPhuCapQuaTrinh.Tu_ngay_phu_cap_qua_trinh = dtpTu_ngay_phu_cap_qua_trinh.Value
            Else
                pobjPhuCapQuaTrinh.Tu_ngay_phu_cap_qua_trinh = Nothing
            End If
            If txtHe_so_phu_cap_qua_trinh.Text.Trim = "" Then
                pobjPhuCapQuaTrinh.He_so_phu_cap_qua_trinh = 0
            Else
                pobjPhuCapQuaTrinh.He_so_phu_cap_qua_trinh = txtHe_so_phu_cap_qua_trinh.Text
            End If
            ' Set provisionally to the selected allowance type; the update branch replaces it with
            ' the picked row's ID.
            pobjPhuCapQuaTrinh.ID_phu_cap_qua_trinh = cmbLoai_phu_cap_qua_trinh.SelectedValue
            pobjPhuCapQuaTrinh.ModifyUserName = gobjUser.UserName
            If txtPhan_tram_phu_cap_qua_trinh.Text.Trim = "" Then
                pobjPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh = 0
            Else
                pobjPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh = txtPhan_tram_phu_cap_qua_trinh.Text.Trim.Trim
            End If
            pobjPhuCapQuaTrinh.Ghi_chu_phu_cap_qua_trinh = txtGhi_chu_phu_cap_qua_trinh.Text.Trim
            pobjPhuCapQuaTrinh.Thanh_tien_phu_cap_qua_trinh = txtThanh_tien_phu_cap_qua_trinh.Text
            pobjPhuCapQuaTrinh.ID_loai_phu_cap = cmbLoai_phu_cap_qua_trinh.SelectedValue
            pobjPhuCapQuaTrinh.ID_can_bo = mID_can_bo
            If dtpDen_ngay_phu_cap_qua_trinh.Checked Then
                pobjPhuCapQuaTrinh.Den_ngay_phu_cap_qua_trinh = dtpDen_ngay_phu_cap_qua_trinh.Value
            Else
                pobjPhuCapQuaTrinh.Den_ngay_phu_cap_qua_trinh = Nothing
            End If
            ' The record is matched on employee, allowance type, coefficient and percentage only.
            ' A match updates the matched row (the picked row when it is one); no match inserts a
            ' new row.
            If Not pobjPhuCapQuaTrinh_bll.CheckExist_hrPhuCapQuaTrinh(mID_can_bo, pobjPhuCapQuaTrinh.ID_loai_phu_cap, pobjPhuCapQuaTrinh.He_so_phu_cap_qua_trinh, pobjPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh) Then
                'Insert
                pobjPhuCapQuaTrinh_bll.Insert_PhuCapQuaTrinh(pobjPhuCapQuaTrinh)
                Thongbao("Bạn đã thêm thông tin phụ cấp quá trình thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                'Update
                pobjPhuCapQuaTrinh.ID_phu_cap_qua_trinh = mID_phu_cap_qua_trinh
                ' Filters the grid's underlying table to rows with the same type, coefficient and
                ' percentage, sorted by ID so Find can look up the picked row. InvariantCulture
                ' keeps the decimal point as ".", because a coefficient of 0.7 written as "0,7"
                ' would break the filter expression. The cast requires the grid to be bound to a
                ' DataView.
                Dim dvCungPhuCapQT As New DataView(CType(grdViewPhuCapQuaTrinh.DataSource, DataView).Table, String.Format(Globalization.CultureInfo.InvariantCulture, "ID_loai_phu_cap = {0} AND He_so_phu_cap_qua_trinh = {1} AND Phan_tram_huong_phu_cap_qua_trinh = {2}", pobjPhuCapQuaTrinh.ID_loai_phu_cap, pobjPhuCapQuaTrinh.He_so_phu_cap_qua_trinh, pobjPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh), "ID_phu_cap_qua_trinh", DataViewRowState.CurrentRows)
                ' If the picked row is not among the matches, the first match by ID is updated
                ' instead. For example, with picked ID 12 and matching IDs 5 and 9, row 5 is
                ' updated.
                If dvCungPhuCapQT.Count > 0 AndAlso dvCungPhuCapQT.Find(mID_phu_cap_qua_trinh) < 0 Then pobjPhuCapQuaTrinh.ID_phu_cap_qua_trinh = dvCungPhuCapQT(0)("ID_phu_cap_qua_trinh")
                pobjPhuCapQuaTrinh_bll.Update_PhuCapQuaTrinh(pobjPhuCapQuaTrinh, pobjPhuCapQuaTrinh.ID_phu_cap_qua_trinh)
                Thongbao("Bạn đã sửa thông tin phụ cấp quá trình thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            ' Rebinds the grid from the database so inserted rows and edited values appear; the
            ' old DataView is discarded.
            grdViewPhuCapQuaTrinh.DataSource = pobjPhuCapQuaTrinh_bll.Load_PhuCapQuaTrinh(mID_can_bo).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every history row whose "Chon" checkbox is ticked. Confirmation is asked before the
    ''' selection is checked. Each row is deleted in the database and then removed from the bound
    ''' view.
    ''' </summary>
    Private Sub btnXoaPhuCapQuaTrinh_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoaPhuCapQuaTrinh.Click
        Try
            Dim Dv As DataView
            Dv = grdViewPhuCapQuaTrinh.DataSource
            ' Nothing is bound yet, so there is nothing to delete.
            If Dv Is Nothing Then Exit Sub
            Dim pobjPhuCapQuaTrinh_bll As New GarviLin.BLL.Business.PhuCapQuaTrinh_BLL
            If Thongbao("Bạn có muốn xóa phụ cấp quá trình của cán bộ không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' First pass only detects whether any row is ticked, so the user gets a message
            ' instead of a silent no-op.
            Dim bolExsitChon As Object = False
            For j As Integer = 0 To Dv.Count - 1
                If Dv.Item(j).Item("Chon") Then
                    bolExsitChon = True
                End If
            Next
            If (bolExsitChon = False) Then
                Thongbao("Bạn phải tích chọn một phụ cấp quá trình trước khi xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Runs backwards because deleting a row drops it from the current-rows view and shifts
            ' the rows after it. A forward loop would skip the row that follows each deleted one.
            For i As Integer = Dv.Count - 1 To 0 Step -1
                If (Dv.Item(i).Item("Chon")) Then
                    ' The database delete comes before the local removal. If one call throws, rows
                    ' already handled stay deleted and the rest stay in the grid.
                    pobjPhuCapQuaTrinh_bll.Delete_PhuCapQuaTrinh(Dv.Item(i).Item("ID_phu_cap_qua_trinh"))

                    Dv.Item(i).Delete()
                End If
            Next
            Thongbao("Bạn đã thành công phụ cấp quá trình của cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the current allowance amount when the percentage or coefficient changes, only
    ''' while Loader is True. Text filled in programmatically while Loader is False therefore
    ''' triggers no recomputation.
    ''' </summary>
    Private Sub txtPhan_tram_huong_phu_cap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhan_tram_huong_phu_cap.Leave, txtPhan_tram_huong_phu_cap.TextChanged, txtHe_so_phu_cap.TextChanged
        If Loader = True Then
            ThanhTien_PhuCap_HienTai()
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the history allowance fields. It also fires when the type combo below writes a
    ''' coefficient or the value 100.
    ''' </summary>
    Private Sub txtPhan_tram_phu_cap_qua_trinh_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhan_tram_phu_cap_qua_trinh.Leave, txtPhan_tram_phu_cap_qua_trinh.TextChanged, txtHe_so_phu_cap_qua_trinh.TextChanged
        If Loader = True Then
            ThanhTien_PhuCap_QuaTrinh()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the history salary-step combo with only the steps of the chosen scale, then
    ''' reselects mBac_luong_qua_trinh. With no positive scale selected, the step combo is cleared.
    ''' This handler does not check Loader.
    ''' </summary>
    Private Sub cmbNgach_luong_qua_trinh_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNgach_luong_qua_trinh.SelectedIndexChanged
        Try
            Dim obj_DanhMuc_BLL As New DanhMuc_BLL
            Dim dt As DataTable = obj_DanhMuc_BLL.DanhMuc_Load("hrBacLuong")
            If cmbNgach_luong_qua_trinh.SelectedValue > 0 Then
                Danh_muc_co_dieu_kien(cmbBac_luong_qua_trinh, "hrBacLuong", "Bac_luong", "Bac_luong", "ID_ngach_luong", cmbNgach_luong_qua_trinh.SelectedValue.ToString)
                cmbBac_luong_qua_trinh.SelectedValue = mBac_luong_qua_trinh
            Else
                cmbBac_luong_qua_trinh.SelectedIndex = -1
                cmbBac_luong_qua_trinh.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the salary coefficient for the chosen scale and step pair. For example, scale 3 and
    ''' step 2 give the filter "ID_ngach_luong=3 And Bac_luong=2". If no row matches, the
    ''' coefficient text is left as it was; if either value is missing, it is blanked. The history
    ''' salary total is recomputed in every case.
    ''' </summary>
    Private Sub cmbBac_luong_qua_trinh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBac_luong_qua_trinh.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            Dim obj_DanhMuc_BLL As New DanhMuc_BLL
            Dim dt As DataTable = obj_DanhMuc_BLL.DanhMuc_Load("hrBacLuong")
            If cmbBac_luong_qua_trinh.SelectedValue > 0 And cmbNgach_luong_qua_trinh.SelectedValue > 0 Then
                dt.DefaultView.RowFilter = "ID_ngach_luong=" & cmbNgach_luong_qua_trinh.SelectedValue & " And Bac_luong=" & cmbBac_luong_qua_trinh.SelectedValue
                If dt.DefaultView.Count > 0 Then
                    txtHe_so_luong_qua_trinh.Text = dt.DefaultView(0)("He_so_luong")
                End If
            Else
                txtHe_so_luong_qua_trinh.Text = ""
            End If
            Tong_luong_QuaTrinh()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key clears both the selected item and the displayed text, giving the user a way
    ''' to empty the combo.
    ''' </summary>
    Private Sub cmbNgach_luong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbNgach_luong.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbNgach_luong.SelectedIndex = -1
                cmbNgach_luong.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbBac_luong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbBac_luong.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbBac_luong.SelectedIndex = -1
                cmbBac_luong.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing this combo raises its SelectedIndexChanged, which in turn empties the history step
    ''' combo.
    ''' </summary>
    Private Sub cmbNgach_luong_qua_trinh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbNgach_luong_qua_trinh.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbNgach_luong_qua_trinh.SelectedIndex = -1
                cmbNgach_luong_qua_trinh.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbBac_luong_qua_trinh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbBac_luong_qua_trinh.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbBac_luong_qua_trinh.SelectedIndex = -1
                cmbBac_luong_qua_trinh.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbLoai_phu_cap_qua_trinh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbLoai_phu_cap_qua_trinh.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbLoai_phu_cap_qua_trinh.SelectedIndex = -1
                cmbLoai_phu_cap_qua_trinh.Text = ""
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the default coefficient of the chosen history allowance type and resets the
    ''' percentage to 100. The percentage is reset even when the type has no catalogue row. Writing
    ''' these boxes fires the recompute handler above, and the history allowance total is refreshed
    ''' afterwards. Clearing the type blanks only the coefficient.
    ''' </summary>
    Private Sub cmbLoai_phu_cap_qua_trinh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLoai_phu_cap_qua_trinh.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            Dim obj_DanhMuc_BLL As New DanhMuc_BLL
            Dim dt As DataTable = obj_DanhMuc_BLL.DanhMuc_Load("hrLoaiPhuCap")
            If cmbLoai_phu_cap_qua_trinh.SelectedValue > 0 Then
                dt.DefaultView.RowFilter = "ID_loai_phu_cap=" & cmbLoai_phu_cap_qua_trinh.SelectedValue
                If dt.DefaultView.Count > 0 Then
                    txtHe_so_phu_cap_qua_trinh.Text = dt.DefaultView(0)("He_so_phu_cap")
                End If
                txtPhan_tram_phu_cap_qua_trinh.Text = "100"
            Else
                txtHe_so_phu_cap_qua_trinh.Text = ""
            End If
            Tong_PhuCap_QuaTrinh()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the next salary review date to the benefit date plus the chosen scale's So_nam_nang_bac
    ''' years. A value of 3, for example, gives a date three years later. Nothing happens without a
    ''' selected scale or when the scale has no row.
    ''' </summary>
    Private Sub dtpNgay_huong_luong_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpNgay_huong_luong.ValueChanged
        Try
            If cmbNgach_luong.SelectedValue Is Nothing Then Exit Sub
            ' A Nothing value is caught on the previous line; negative values stop here, while
            ' zero continues.
            If cmbNgach_luong.SelectedValue < 0 Then Exit Sub
            Dim obj_NgachLuong_BLL As New NgachLuong_BLL
            Dim dt As DataTable = obj_NgachLuong_BLL.Load_NgachLuong_BacLuong_List
            Dim dtsave As DataTable = dt.Copy
            dt.DefaultView.RowFilter = "ID_ngach_luong=" & cmbNgach_luong.SelectedValue
            If dt.DefaultView.Count > 0 Then
                dtpNgay_xet_luong_lan_sau.Value = dtpNgay_huong_luong.Value.AddYears(dt.DefaultView(0)("So_nam_nang_bac"))
                ' Ticks the picker so the computed date counts as entered rather than empty.
                dtpNgay_xet_luong_lan_sau.Checked = True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the default coefficient of the chosen current allowance type, which fires the
    ''' current-amount recompute through the TextChanged handler. Unlike the history version, it
    ''' leaves the percentage as it is and calls no total routine.
    ''' </summary>
    Private Sub cmbLoai_phu_cap_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLoai_phu_cap.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            Dim obj_DanhMuc_BLL As New DanhMuc_BLL
            Dim dt As DataTable = obj_DanhMuc_BLL.DanhMuc_Load("hrLoaiPhuCap")
            If cmbLoai_phu_cap.SelectedValue > 0 Then
                dt.DefaultView.RowFilter = "ID_loai_phu_cap=" & cmbLoai_phu_cap.SelectedValue
                If dt.DefaultView.Count > 0 Then
                    txtHe_so_phu_cap.Text = dt.DefaultView(0)("He_so_phu_cap")
                End If
            Else
                txtHe_so_phu_cap.Text = ""
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
End Class
