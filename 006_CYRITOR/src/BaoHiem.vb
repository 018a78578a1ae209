' Shows and edits the insurance payment periods of one employee in a grid with a detail group box,
' and keeps a total of paid months shown as years and months. Load_BaoHiemQuaTrinh binds the
' employee's rows from the business layer and recomputes the total. A grid click copies the chosen
' row into the detail controls through Converting. Add and Edit unlock the group box, and Save
' checks the input with CheckInputData, writes through the business layer and reloads the grid.
' Delete removes every row whose Chon column is ticked and recomputes the total from the rows
' left. All handlers share the employee key, the selected period key and the Add/Edit flags.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.Catalogue.Catalogue
Imports GarviLin.UniLibrary
''' <summary>
''' Panel for one employee's insurance periods. mID_can_bo is set only by Load_BaoHiemQuaTrinh, and
''' mID_bao_hiem only by a grid click (back to 0 when another employee is loaded, a period is
''' added or its row is deleted). Add and Edit give the current mode, and the handlers here
''' never set both to True.
''' </summary>
Public Class BaoHiem
    ''' <summary>
    ''' Zero means no employee has been loaded, and cmdSave_Click refuses to save until
    ''' Load_BaoHiemQuaTrinh has stored a positive key here.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' Zero means no period is selected, which makes cmdEdit_Click refuse to enter edit mode. The
    ''' Edit path of cmdSave_Click sends this key to the update.
    ''' </summary>
    Dim mID_bao_hiem As Integer = 0
    ''' <summary>
    ''' While either flag is True the grid click handler ignores clicks, so picking another row
    ''' during entry cannot overwrite the form or the selected key.
    ''' </summary>
    Dim Add As Boolean = False
    Dim Edit As Boolean = False
    ''' <summary>
    ''' Refills the change-type combo from the named catalogue table, using the ID column as value
    ''' and the name column as display text, then passes the four action buttons to SetQuyenTruyCap.
    ''' It runs on every load, so the combo is rebuilt each time.
    ''' </summary>
    Private Sub Load_danh_muc()
        Call Danh_muc(cmbLoai_phat_sinh_bao_hiem, "hrBaoHiemLoaiPhatSinh", "ID_bao_hiem_loai_phat_sinh", "Ten_bao_hiem_loai_phat_sinh")
        Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
    End Sub
    ''' <summary>
    ''' Callers pass the employee key, and cmdSave_Click also calls this after each save to rebind
    ''' the grid. Errors are shown in a message box instead of being thrown to the caller.
    ''' </summary>
    Public Sub Load_BaoHiemQuaTrinh(ByVal ID_can_bo As Integer)
        Try
            Load_danh_muc()
            Dim dtBaoHiemQuaTrinh_List As DataTable
            Dim objBaoHiemQuaTrinh_BLL As New BaoHiemQuanTrinh_BLL
            ' The detail group box stays locked until Add or Edit unlocks it again.
            Call Enable_control(GroupBox1, False)
            Call SetUpDataGridView(grdViewBaoHiemQuaTrinh)
            ' This comparison must come before mID_can_bo is overwritten. A different employee
            ' clears the selected period so Edit cannot act on a row from the previous list, while
            ' reloading the same employee after an edit keeps the selection.
            If ID_can_bo <> mID_can_bo Then mID_bao_hiem = 0
            mID_can_bo = ID_can_bo
            dtBaoHiemQuaTrinh_List = objBaoHiemQuaTrinh_BLL.Load_BaoHiemQuanTrinh_List(ID_can_bo)
            ' Binding the DefaultView rather than the table lets the delete and tick-all handlers
            ' cast DataSource back to a DataView.
            grdViewBaoHiemQuaTrinh.DataSource = dtBaoHiemQuaTrinh_List.DefaultView
            Dim Y As Integer = 0
            Dim YY As Integer = 0
            Dim M As Integer = 0
            ' Sums the stored month counts, with empty cells counted as zero. Only the column
            ' value is used here, not the open-period month count that Converting computes.
            For i As Integer = 0 To dtBaoHiemQuaTrinh_List.Rows.Count - 1
                Y += IIf(dtBaoHiemQuaTrinh_List.Rows(i).Item("So_thang_dong_bao_hiem").ToString = "", 0, dtBaoHiemQuaTrinh_List.Rows(i).Item("So_thang_dong_bao_hiem"))
            Next
            ' Splits the total into years and remaining months. For example, 29 months gives 29 \
            ' 12 = 2 years and 29 - 24 = 5 months. Below 12 the years stay 0 and all months go to
            ' the month label.
            If Y >= 12 Then
                YY = Y \ 12
            End If
            M = Y - YY * 12
            lblTong_so_nam.Text = YY.ToString
            lblTong_so_thang.Text = M.ToString
            ' The header label shows the employee text held in the shared module, so that text
            ' must be set before this method runs.
            lblThong_tin_nhan_su.Text = mdlCommon.gThong_tin_nhan_su

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' True shows Save and Cancel and hides Add, Edit and Delete for entry mode, and False does the
    ''' reverse.
    ''' </summary>
    Private Sub Visible_Control(ByVal Status As Boolean)
        Me.cmdSave.Visible = Status
        Me.cmdCancel.Visible = Status
        Me.cmdAdd.Visible = Not Status
        Me.cmdEdit.Visible = Not Status
        Me.cmdDelete.Visible = Not Status
    End Sub
    ''' <summary>
    ''' Checks every rule before reporting, so all faulty boxes get an error icon at once, while
    ''' focus goes to the first one found from top to bottom. Returns True only when no rule failed.
    ''' The change type and start month are required. The coefficient, amount and two rate boxes may
    ''' be empty but must be numeric when filled.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim objControl As Control = Nothing

        'Reset error controls
        If Not (ErrorProvider1 Is Nothing) Then
            ErrorProvider1.Dispose()
        End If

        ' The combo's text is tested, not its selected value, so any non-empty text passes this
        ' rule.
        If cmbLoai_phat_sinh_bao_hiem.Text = "" Then
            SetErrPro(cmbLoai_phat_sinh_bao_hiem, ErrorProvider1, "Bạn phải chọn loại phát sinh!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then
                objControl = cmbLoai_phat_sinh_bao_hiem
            End If
        End If
        ' The start picker's check box stands for "a start month is given". The end picker may
        ' stay unchecked for a period that is still running.
        If dtpTu_thang_nam_bh.Checked = False Then
            SetErrPro(dtpTu_thang_nam_bh, ErrorProvider1, "Bạn phải chọn từ tháng, năm!", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then
                objControl = dtpTu_thang_nam_bh
            End If
        End If
        If txtHe_so_luong_dong_bhxh.Text <> "" Then
            If Not IsNumeric(txtHe_so_luong_dong_bhxh.Text.Trim) Then
                SetErrPro(txtHe_so_luong_dong_bhxh, ErrorProvider1, "Bạn phải nhập hệ số lương đóng bảo hiểm là một số!", ErrorIconAlignment.MiddleLeft)
                If objControl Is Nothing Then
                    objControl = txtHe_so_luong_dong_bhxh
                End If
            End If
        End If

        If txtSo_tien_dong_bh.Text <> "" Then
            If Not IsNumeric(txtSo_tien_dong_bh.Text.Trim) Then
                SetErrPro(txtSo_tien_dong_bh, ErrorProvider1, "Bạn phải nhập số tiền đóng bảo hiểm là một số!", ErrorIconAlignment.MiddleLeft)
                If objControl Is Nothing Then
                    objControl = txtSo_tien_dong_bh
                End If
            End If
        End If
        If txtTy_le_dong_BHXH.Text <> "" Then
            If Not IsNumeric(txtTy_le_dong_BHXH.Text.Trim) Then
                SetErrPro(txtTy_le_dong_BHXH, ErrorProvider1, "Bạn phải nhập tỷ lệ đóng BHXH là số!", ErrorIconAlignment.MiddleLeft)
                If objControl Is Nothing Then
                    objControl = txtTy_le_dong_BHXH
                End If
            End If
        End If
        If txtTy_le_dong_BHYT.Text <> "" Then
            If Not IsNumeric(txtTy_le_dong_BHYT.Text.Trim) Then
                SetErrPro(txtTy_le_dong_BHYT, ErrorProvider1, "Bạn phải nhập tỷ lệ đóng BHYT là số!", ErrorIconAlignment.MiddleLeft)
                If objControl Is Nothing Then
                    objControl = txtTy_le_dong_BHYT
                End If
            End If
        End If

        'Now Handle Error Code again
        If Not objControl Is Nothing Then 'Error exist
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            objControl.Focus()
        Else 'No error
            CheckInputData = True
        End If
    End Function
    ''' <summary>
    ''' Builds an insurance entity from a grid row. Each nullable column is copied only when its
    ''' text is non-empty, so a DBNull leaves the property at its default, which the click handler
    ''' then treats as no value. Exceptions go straight back to the caller.
    ''' </summary>
    Private Function Converting(ByVal drhrBaoHiemQuaTrinh As DataRow) As BaoHiemQuanTrinh
        Dim objBaoHiemQuaTrinh As BaoHiemQuanTrinh
        Try
            objBaoHiemQuaTrinh = New BaoHiemQuanTrinh
            If drhrBaoHiemQuaTrinh.Item("ID_bao_hiem").ToString <> "" Then objBaoHiemQuaTrinh.ID_bao_hiem = drhrBaoHiemQuaTrinh.Item("ID_bao_hiem").ToString
            If drhrBaoHiemQuaTrinh.Item("ID_can_bo").ToString <> "" Then objBaoHiemQuaTrinh.ID_can_bo = drhrBaoHiemQuaTrinh.Item("ID_can_bo").ToString
            If drhrBaoHiemQuaTrinh.Item("ID_loai_phat_sinh").ToString <> "" Then objBaoHiemQuaTrinh.ID_loai_phat_sinh = drhrBaoHiemQuaTrinh.Item("ID_loai_phat_sinh").ToString
            If drhrBaoHiemQuaTrinh.Item("Tu_ngay_bao_hiem").ToString <> "" Then objBaoHiemQuaTrinh.Tu_ngay_bao_hiem = drhrBaoHiemQuaTrinh.Item("Tu_ngay_bao_hiem").ToString
            If drhrBaoHiemQuaTrinh.Item("Den_ngay_bao_hiem").ToString <> "" Then objBaoHiemQuaTrinh.Den_ngay_bao_hiem = drhrBaoHiemQuaTrinh.Item("Den_ngay_bao_hiem").ToString
            objBaoHiemQuaTrinh.Dien_giai_bao_hiem = drhrBaoHiemQuaTrinh.Item("Dien_giai_bao_hiem").ToString
            If drhrBaoHiemQuaTrinh.Item("So_tien_dong_bao_hiem").ToString <> "" Then objBaoHiemQuaTrinh.So_tien_dong_bao_hiem = drhrBaoHiemQuaTrinh.Item("So_tien_dong_bao_hiem").ToString
            objBaoHiemQuaTrinh.Dong_tai_don_vi = drhrBaoHiemQuaTrinh.Item("Dong_tai_don_vi").ToString
            If drhrBaoHiemQuaTrinh.Item("Ty_le_dong_BHXH").ToString <> "" Then objBaoHiemQuaTrinh.Ty_le_dong_BHXH = drhrBaoHiemQuaTrinh.Item("Ty_le_dong_BHXH").ToString
            If drhrBaoHiemQuaTrinh.Item("Ty_le_dong_BHYT").ToString <> "" Then objBaoHiemQuaTrinh.Ty_le_dong_BHYT = drhrBaoHiemQuaTrinh.Item("Ty_le_dong_BHYT").ToString
            If drhrBaoHiemQuaTrinh.Item("So_thang_dong_bao_hiem").ToString <> "" Then objBaoHiemQuaTrinh.So_thang_dong_bao_hiem = drhrBaoHiemQuaTrinh.Item("So_thang_dong_bao_hiem").ToString
            If drhrBaoHiemQuaTrinh.Item("He_so_luong_dong_bhxh").ToString <> "" Then objBaoHiemQuaTrinh.He_so_luong_dong_bhxh = drhrBaoHiemQuaTrinh.Item("He_so_luong_dong_bhxh").ToString
            ' An empty end date marks a period that is still being paid, and its month count is
            ' then rebuilt from the start date to today. DateDiff with "m" counts month boundaries
            ' crossed, so a start in January with today in April yields 3.
            If objBaoHiemQuaTrinh.Den_ngay_bao_hiem = Nothing Then
                If Now.Date > objBaoHiemQuaTrinh.Tu_ngay_bao_hiem Then
                    objBaoHiemQuaTrinh.So_thang_dong_bao_hiem = DateDiff("m", objBaoHiemQuaTrinh.Tu_ngay_bao_hiem, Now.Date)
                End If
            End If
            ' Overwrites the amount set a few lines above, so an empty column becomes 0.
            objBaoHiemQuaTrinh.So_tien_dong_bao_hiem = IIf(drhrBaoHiemQuaTrinh.Item("So_tien_dong_bao_hiem").ToString = "", 0, drhrBaoHiemQuaTrinh.Item("So_tien_dong_bao_hiem").ToString)
            objBaoHiemQuaTrinh.CreateUserName = drhrBaoHiemQuaTrinh.Item("CreateUserName").ToString
            objBaoHiemQuaTrinh.ModifyUserName = drhrBaoHiemQuaTrinh.Item("ModifyUserName").ToString
            If drhrBaoHiemQuaTrinh.Item("CreateDate").ToString <> "" Then objBaoHiemQuaTrinh.CreateDate = drhrBaoHiemQuaTrinh.Item("CreateDate").ToString
            If drhrBaoHiemQuaTrinh.Item("ModifyDate").ToString <> "" Then objBaoHiemQuaTrinh.ModifyDate = drhrBaoHiemQuaTrinh.Item("ModifyDate").ToString
        Catch ex As Exception
            Throw ex
        End Try
        Return objBaoHiemQuaTrinh
    End Function

    ''' <summary>
    ''' Opens an empty form for a new period. The amount box is prefilled with the total salary and
    ''' allowance figure from the first row the salary business layer returns for this employee.
    ''' When that call returns no rows, the box stays empty.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Me.Add = True
        Me.Edit = False
        Visible_Control(True)
        Call Enable_control(GroupBox1, True)  'Enable các đối tượng trong GroupBox1
        ' The clear runs before the prefill, otherwise it would wipe the salary amount.
        Clear_value_control(GroupBox1)  'Xóa giá trị control trong GroupBox1
        ''''Cập nhật tổng tiền lương để đổ ngược vào kỳ bảo hiểm
        Dim objQuanLyLuongVaPhuCap_BLL As New QuanLyLuongVaPhuCap_BLL
        Dim dtCanBoluongCB As New DataTable

        dtCanBoluongCB = objQuanLyLuongVaPhuCap_BLL.Load_QuanLyLuongVaPhuCap_CanBo(Me.mID_can_bo)
        If dtCanBoluongCB.Rows.Count > 0 Then txtSo_tien_dong_bh.Text = dtCanBoluongCB.Rows(0).Item("Tong_tien_luong_phu_cap").ToString
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' mID_bao_hiem is set only by a grid click, so a row of this employee still listed must be
        ' clicked before Edit is allowed.
        If Me.mID_bao_hiem > 0 Then
            Me.Add = False
            Me.Edit = True
            Visible_Control(True)
            Call Enable_control(GroupBox1, True) 'Enable các đối tượng trong GroupBox1
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Only the locked state, the buttons and the flags are reset. The form keeps whatever values
    ''' it held, and mID_bao_hiem keeps the last clicked period.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Visible_Control(False) 'Luôn luôn trạng thái False
        Call Enable_control(GroupBox1, False) 'Enable các đối tượng trong GroupBox1
        Me.Add = False
        Me.Edit = False
    End Sub
    ''' <summary>
    ''' Deletes every ticked period in the business layer and from the bound view, then recalculates
    ''' the year and month totals from the rows left. Clicking Delete also ends any open Add or Edit
    ''' entry by hiding Save and locking the form.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            'SetFocus to other
            lblTong_so_nam.Focus()
            Visible_Control(False) 'Luôn luôn trạng thái False
            Call Enable_control(GroupBox1, False) 'Enable các đối tượng trong GroupBox1
            Dim mSelectedValue As Integer = 0
            Dim objBaoHiemQuaTrinh_BLL As New BaoHiemQuanTrinh_BLL

            Dim vDataView As DataView = grdViewBaoHiemQuaTrinh.DataSource
            ' The loop walks backwards because deleting a row from the view shifts the indexes of
            ' the rows after it. Going forwards would skip the row that slides into the deleted
            ' slot.
            For i As Integer = vDataView.Count - 1 To 0 Step -1
                If vDataView.Item(i).Item("Chon") Then
                    mSelectedValue = mSelectedValue + 1
                    Dim ID As Integer = 0

                    ID = vDataView.Item(i).Item("ID_bao_hiem")
                    objBaoHiemQuaTrinh_BLL.Delete_BaoHiemQuanTrinh(ID)
                    ' If the selected period was deleted, its key is cleared so Edit cannot update
                    ' a row that no longer exists.
                    If ID = mID_bao_hiem Then mID_bao_hiem = 0
                    vDataView(i).Delete()
                End If
            Next
            If mSelectedValue > 0 Then Thongbao("Bạn đã xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) Else Thongbao("Bạn chưa chọn bản ghi nào để xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Dim Y As Integer = 0
            Dim YY As Integer = 0
            Dim M As Integer = 0
            ' Rows deleted from the view no longer appear in it, so this total covers only the
            ' surviving periods. It uses the same year and month split as Load_BaoHiemQuaTrinh.
            For i As Integer = 0 To vDataView.Count - 1
                Y += IIf(vDataView.Item(i).Item("So_thang_dong_bao_hiem").ToString = "", 0, vDataView.Item(i).Item("So_thang_dong_bao_hiem"))
            Next
            If Y >= 12 Then
                YY = Y \ 12
            End If
            M = Y - YY * 12
            lblTong_so_nam.Text = YY.ToString
            lblTong_so_thang.Text = M.ToString
            grdViewBaoHiemQuaTrinh.DataSource = vDataView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the form as a new period or as changes to the selected one, depending on the Add and
    ''' Edit flags, then reloads the grid and returns to browse mode. After a failed check or a
    ''' business-layer refusal, entry mode stays open so the user can correct the data.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Me.mID_can_bo > 0 Then
                If Me.CheckInputData Then
                    Dim objBaoHiemQuaTrinh As New BaoHiemQuanTrinh
                    Dim objBaoHiemQuaTrinh_BLL As New BaoHiemQuanTrinh_BLL
                    objBaoHiemQuaTrinh.ID_can_bo = mID_can_bo
                    If cmbLoai_phat_sinh_bao_hiem.SelectedIndex >= 0 Then objBaoHiemQuaTrinh.ID_loai_phat_sinh = cmbLoai_phat_sinh_bao_hiem.SelectedValue
                    If dtpTu_thang_nam_bh.Checked Then
                        ' The start is set to the first day of the chosen month. The date text is
                        ' built day first, so it relies on CDate reading day/month/year.
                        objBaoHiemQuaTrinh.Tu_ngay_bao_hiem = CDate("01" & "/" & Month(dtpTu_thang_nam_bh.Value.Date) & "/" & Year(dtpTu_thang_nam_bh.Value.Date))
                    End If
                    If dtpDen_thang_nam_bh.Checked Then
                        ' The end is set to the last day of the chosen month by taking the first
                        ' day of the next month and stepping back one day. December needs its own
                        ' branch because there is no month 13. For December of year N it uses 1
                        ' January of N+1, giving 31 December of N. For February the step back
                        ' lands on 28 or 29, as the year requires.
                        If dtpDen_thang_nam_bh.Value.Month = 12 Then
                            objBaoHiemQuaTrinh.Den_ngay_bao_hiem = CDate("01/01/" & (Year(dtpDen_thang_nam_bh.Value.Date) + 1)).AddDays(-1)
                        Else
                            objBaoHiemQuaTrinh.Den_ngay_bao_hiem = CDate("01" & "/" & (Month(dtpDen_thang_nam_bh.Value.Date) + 1) & "/" & Year(dtpDen_thang_nam_bh.Value.Date)).AddDays(-1)
                        End If

                    End If

                    objBaoHiemQuaTrinh.Dien_giai_bao_hiem = txtDien_giai_bh.Text.Trim
                    ' An empty amount is saved as 0.
                    objBaoHiemQuaTrinh.So_tien_dong_bao_hiem = IIf(txtSo_tien_dong_bh.Text.Trim = "", 0, txtSo_tien_dong_bh.Text.Trim)
                    ' A blank BHXH rate leaves the property at the value the new entity already
                    ' holds. Blank BHYT rate and blank coefficient are set to 0 explicitly.
                    If txtTy_le_dong_BHXH.Text.Trim <> "" Then objBaoHiemQuaTrinh.Ty_le_dong_BHXH = CDbl(txtTy_le_dong_BHXH.Text.Trim)
                    If txtTy_le_dong_BHYT.Text.Trim <> "" Then objBaoHiemQuaTrinh.Ty_le_dong_BHYT = CDbl(txtTy_le_dong_BHYT.Text.Trim) Else objBaoHiemQuaTrinh.Ty_le_dong_BHYT = 0
                    If txtHe_so_luong_dong_bhxh.Text.Trim <> "" Then objBaoHiemQuaTrinh.He_so_luong_dong_bhxh = CDbl(txtHe_so_luong_dong_bhxh.Text.Trim) Else objBaoHiemQuaTrinh.He_so_luong_dong_bhxh = 0
                    objBaoHiemQuaTrinh.Dong_tai_don_vi = chkDong_tai_don_vi.Checked
                    objBaoHiemQuaTrinh.CreateUserName = gobjUser.UserName
                    objBaoHiemQuaTrinh.ModifyUserName = gobjUser.UserName
                    If Add Then
                        ' A new period is inserted only if both business-layer checks return
                        ' False. The first looks for an unfinished period of the same type, and
                        ' the second tests the start date. If either returns True, a message is
                        ' shown and the method returns with Add still set. The messages say the
                        ' latest earlier period needs an end date and the new start must come
                        ' after that end.
                        If Not objBaoHiemQuaTrinh_BLL.CheckExist_BaoHiemQuanTrinh_ChuaKetThuc(objBaoHiemQuaTrinh.ID_can_bo, objBaoHiemQuaTrinh.ID_loai_phat_sinh) Then
                            If Not objBaoHiemQuaTrinh_BLL.CheckExist_BaoHiemQuanTrinh_NamNgoaiThoiGianDongGanNhat(objBaoHiemQuaTrinh.ID_can_bo, objBaoHiemQuaTrinh.ID_loai_phat_sinh, objBaoHiemQuaTrinh.Tu_ngay_bao_hiem) Then
                                objBaoHiemQuaTrinh_BLL.Insert_BaoHiemQuanTrinh(objBaoHiemQuaTrinh)
                                ' A newly inserted row is not selected, so the key is cleared and
                                ' Edit needs a fresh grid click.
                                mID_bao_hiem = 0
                                Thongbao("Bạn đã thêm mới thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Else
                                Thongbao("Bạn phải nhập ngày bắt đầu lớn hơn ngày kết thúc của lần đóng gần nhất!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        Else
                            Thongbao("Bạn phải nhập ngày kết thúc của lần đóng bảo hiểm gần nhất!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If

                    ElseIf Edit Then
                        objBaoHiemQuaTrinh.ID_bao_hiem = mID_bao_hiem
                        objBaoHiemQuaTrinh_BLL.Update_BaoHiemQuanTrinh(objBaoHiemQuaTrinh, mID_bao_hiem)
                        Thongbao("Bạn đã chỉnh sửa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If

                    ' Reloading rebinds the grid, recomputes the totals and locks the group box.
                    ' mID_bao_hiem survives because the employee key has not changed.
                    Call Load_BaoHiemQuaTrinh(mID_can_bo)
                    Visible_Control(False)
                    Add = False
                    Edit = False
                End If
            Else
                Thongbao("Bạn phải chọn cán bộ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the clicked row into the detail controls and stores its key as the selected period.
    ''' It runs only in browse mode, and it takes the row from the bound DataView at the grid's
    ''' current row index.
    ''' </summary>
    Private Sub grdViewBaoHiemQuaTrinh_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewBaoHiemQuaTrinh.CellClick
        Try
            If Not Add And Not Edit Then
                If Not grdViewBaoHiemQuaTrinh Is Nothing AndAlso Not grdViewBaoHiemQuaTrinh.CurrentRow Is Nothing Then
                    Dim vDataView As DataView = grdViewBaoHiemQuaTrinh.DataSource
                    Dim idx As Integer = 0
                    idx = grdViewBaoHiemQuaTrinh.CurrentRow.Index

                    If idx >= 0 Then
                        Dim vDataView_In As DataView = grdViewBaoHiemQuaTrinh.DataSource
                        Dim objBaoHiemQuaTrinh As New BaoHiemQuanTrinh
                        objBaoHiemQuaTrinh = Me.Converting(vDataView_In(idx).Row)

                        mID_bao_hiem = objBaoHiemQuaTrinh.ID_bao_hiem
                        chkDong_tai_don_vi.Checked = objBaoHiemQuaTrinh.Dong_tai_don_vi
                        cmbLoai_phat_sinh_bao_hiem.SelectedValue = objBaoHiemQuaTrinh.ID_loai_phat_sinh

                        ' A value equal to Nothing is the default date, meaning the column was
                        ' empty. The picker is then unchecked and set to today so it holds a
                        ' usable value if it is ticked later.
                        If objBaoHiemQuaTrinh.Tu_ngay_bao_hiem <> Nothing Then
                            dtpTu_thang_nam_bh.Checked = True
                            dtpTu_thang_nam_bh.Value = objBaoHiemQuaTrinh.Tu_ngay_bao_hiem
                        Else
                            dtpTu_thang_nam_bh.Checked = False
                            dtpTu_thang_nam_bh.Value = Date.Now
                        End If
                        If objBaoHiemQuaTrinh.Den_ngay_bao_hiem <> Nothing Then
                            dtpDen_thang_nam_bh.Checked = True
                            dtpDen_thang_nam_bh.Value = objBaoHiemQuaTrinh.Den_ngay_bao_hiem
                        Else
                            dtpDen_thang_nam_bh.Checked = False
                            dtpDen_thang_nam_bh.Value = Date.Now
                        End If
                        txtDien_giai_bh.Text = objBaoHiemQuaTrinh.Dien_giai_bao_hiem
                        ' Zero or negative numbers are shown as an empty box, so a stored 0 and a
                        ' missing value look the same on screen.
                        If objBaoHiemQuaTrinh.So_tien_dong_bao_hiem > 0 Then txtSo_tien_dong_bh.Text = objBaoHiemQuaTrinh.So_tien_dong_bao_hiem.ToString Else txtSo_tien_dong_bh.Text = ""
                        If objBaoHiemQuaTrinh.Ty_le_dong_BHXH > 0 Then txtTy_le_dong_BHXH.Text = objBaoHiemQuaTrinh.Ty_le_dong_BHXH.ToString Else txtTy_le_dong_BHXH.Text = ""
                        If objBaoHiemQuaTrinh.Ty_le_dong_BHYT > 0 Then txtTy_le_dong_BHYT.Text = objBaoHiemQuaTrinh.Ty_le_dong_BHYT.ToString Else txtTy_le_dong_BHYT.Text = ""
                        ' The month box shows the value from Converting. For a period without an
                        ' end date, that value is the number of months from its start until today.
                        If objBaoHiemQuaTrinh.So_thang_dong_bao_hiem > 0 Then txtTong_so_thang_dong_bh.Text = objBaoHiemQuaTrinh.So_thang_dong_bao_hiem.ToString Else txtTong_so_thang_dong_bh.Text = ""
                        If objBaoHiemQuaTrinh.He_so_luong_dong_bhxh > 0 Then txtHe_so_luong_dong_bhxh.Text = objBaoHiemQuaTrinh.He_so_luong_dong_bhxh.ToString Else txtHe_so_luong_dong_bhxh.Text = ""

                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Ticks or unticks the Chon column of every row in the view to match the check box.
    ''' cmdDelete_Click reads this column to pick the rows to delete.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If grdViewBaoHiemQuaTrinh.DataSource Is Nothing Then Exit Sub 'Neu ma chua co du lieu trong luoi thi k can xu ly. 
            Dim vDataView As DataView = grdViewBaoHiemQuaTrinh.DataSource
            For i As Integer = 0 To vDataView.Count - 1
                vDataView.Item(i).Item("Chon") = chkAll.Checked
            Next
            grdViewBaoHiemQuaTrinh.DataSource = vDataView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as it is currently shown through the shared export helper. It refuses when
    ''' no data has been bound yet.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewBaoHiemQuaTrinh.DataSource Is Nothing Then Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            Dim objExportToExcel As New ExportToExcel
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewBaoHiemQuaTrinh, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
    End Sub
End Class
