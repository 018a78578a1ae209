' Lists students who have applied for a second major, decides for each whether they qualify, and
' records approvals. The search loads the applications for the classes chosen in HeKhoaKhoaLop1
' and marks each row eligible only when two things hold: the student's first semester has ended
' for the chosen school year, and their overall ranking is non-empty and not "Yếu". The search
' binds a DataView to the grid, and every later handler works on that shared view. These include
' the filters, select-all, approve, print and export. Approval checks the same two rules again for
' each ticked row, inserts a DanhSachNganh2 record for each one that qualifies, saves a reason for
' every processed row, and then runs the search again.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore.Business
Imports vb = Microsoft.VisualBasic
Public Class frmDanhSachSinhVienNganh2Online
    ''' <summary>
    ''' Set to True once the form's Load handler gets through its setup without an exception.
    ''' </summary>
    Private Loader As Boolean = False

    ''' <summary>
    ''' Fills the semester, school-year and cohort combos; the cohort list comes only from classes
    ''' with Ra_truong=0, newest cohort first, and any error is shown as a message instead of being
    ''' thrown.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim objBll As New DanhMuc_BLL
            Add_Hocky(Me.cmbHoc_ky)
            Add_Namhoc(Me.cmbNam_hoc)
            ' Khoa_hoc is selected twice so the same value fills both columns passed to FillCombo;
            ' approval later reads both SelectedValue and Text of this combo.
            FillCombo(cmbKhoa_hoc2, objBll.DanhMuc_Load("Select distinct Khoa_hoc, Khoa_hoc AS Khoa_hoc1 from svLop where Ra_truong=0 order by Khoa_hoc DESC"))
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Checks each required field in a fixed order: decision number, semester, year, decision date,
    ''' then cohort. Every failing field is marked, focus moves to the first one that failed, and
    ''' the result is True only when none failed.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        Dim ctrlCheck As Control = Nothing
        ' Clears error marks left by an earlier validation before new ones are set.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If Me.txtSo_QD.Text.Trim = "" Then
            SetErrPro(Me.txtSo_QD, ErrorProvider1, "Bạn hãy nhập số quyết định !", ErrorIconAlignment.MiddleLeft)
            ' ctrlCheck keeps only the first failing control, so focus lands on the topmost error
            ' rather than the last.
            If ctrlCheck Is Nothing Then ctrlCheck = Me.txtSo_QD
        End If
        If Me.cmbHoc_ky.Text.Trim = "" Then
            SetErrPro(Me.cmbHoc_ky, ErrorProvider1, "Bạn hãy nhập học kỳ !", ErrorIconAlignment.MiddleLeft)
            If ctrlCheck Is Nothing Then ctrlCheck = Me.cmbHoc_ky
        End If
        If Me.cmbNam_hoc.Text.Trim = "" Then
            SetErrPro(Me.cmbNam_hoc, ErrorProvider1, "Bạn hãy nhập năm học !", ErrorIconAlignment.MiddleLeft)
            If ctrlCheck Is Nothing Then ctrlCheck = Me.cmbNam_hoc
        End If
        ' An unticked date picker counts as a missing decision date, even though it still holds a
        ' value.
        If Not Me.dtmNgay_qd.Checked Then
            SetErrPro(Me.dtmNgay_qd, ErrorProvider1, "Bạn hãy nhập ngày QĐ học ngành 2 !", ErrorIconAlignment.MiddleLeft)
            If ctrlCheck Is Nothing Then ctrlCheck = Me.dtmNgay_qd
        End If
        If Me.cmbKhoa_hoc2.Text.Trim = "" Then
            SetErrPro(Me.cmbKhoa_hoc2, ErrorProvider1, "Bạn hãy nhập khóa học ngành 2 !", ErrorIconAlignment.MiddleLeft)
            If ctrlCheck Is Nothing Then ctrlCheck = Me.cmbKhoa_hoc2
        End If
        If ctrlCheck Is Nothing Then
            Return True
        Else : vb.Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckValidate = False : ctrlCheck.Focus() : Exit Function
        End If
    End Function

    ''' <summary>
    ''' Runs in order: combos, the system/cohort/class selector, grid setup, then permissions.
    ''' SetQuyenTruyCap is given only the approve button.
    ''' </summary>
    Private Sub frmNhapDiemThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            SetUpDataGridView(Me.grdViewSinhVienNganh2DangKy)
            Loader = True
            '__________ Phân quyền _________
            SetQuyenTruyCap(Nothing, Me.cmdDuyet_dang_ky, Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmNhapDiemThiLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paints a vertical gradient between gBgColor1 and gBgColor2 across the whole form.
        Dim myRect As New Rectangle(0, 0, MyClass.Width, MyClass.Height)
        Using brush As Drawing.Brush = New Drawing2D.LinearGradientBrush(myRect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, MyClass.Width, MyClass.Height)
        End Using
    End Sub

    ''' <summary>
    ''' A DataView indexes only the rows that pass its RowFilter, so this ticks or unticks Chon on
    ''' the visible rows only.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim dv As DataView = Me.grdViewSinhVienNganh2DangKy.DataSource
        If dv Is Nothing Then Exit Sub
        For i As Integer = 0 To dv.Count - 1
            dv(i).Item("Chon") = chkAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Builds a RowFilter from four inputs: an exact student code, an inclusive Ngay_dang_ky range
    ''' (used only when a picker is checked), and a partial Ten_nganh match. It starts from "1=1" so
    ''' each condition can be appended with AND. For example, code "SV01" and text "Toán" give "1=1
    ''' AND (Ma_sv ='SV01') AND Ten_nganh LIKE '%Toán%'". It replaces any status filter set from
    ''' cmbTrang_thai.
    ''' </summary>
    Private Sub Fillter_data(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_ten_sv.Leave
        Try
            If grdViewSinhVienNganh2DangKy.DataSource IsNot Nothing Then
                Dim dv As DataView = Me.grdViewSinhVienNganh2DangKy.DataSource
                Dim filter As String = "1=1"
                If txtMa_ten_sv.Text.Trim <> "" Then filter += " AND (Ma_sv ='" & txtMa_ten_sv.Text.Trim & "')"
                If dtpTu_ngay.Checked Then filter += " AND (Ngay_dang_ky>='" + dtpTu_ngay.Value.ToShortDateString + "')"
                If dtpDen_ngay.Checked Then filter += " AND (Ngay_dang_ky<='" + dtpDen_ngay.Value.ToShortDateString + "')"
                If txtTen_nganh2.Text <> "" Then filter += " AND Ten_nganh LIKE '%" & txtTen_nganh2.Text & "%'"
                dv.RowFilter = filter
                ' Shows the number of rows left after filtering.
                labSo_ban_ghi.Text = dv.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Typing in either the code box or the major box re-filters at once; leaving the code box
    ''' re-filters too.
    ''' </summary>
    Private Sub txtMa_ten_sv_TextChanged(sender As Object, e As System.EventArgs) Handles txtMa_ten_sv.TextChanged, txtTen_nganh2.TextChanged
        Fillter_data(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Loads applications for the selected classes, adds a Trang_thai column when it is missing,
    ''' works out eligibility for each row, binds the table's DefaultView, and reapplies the current
    ''' filters.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Dim objBll As New DanhSachNganh2_BLL
            '********************* LOAD DANH SÁCH SINH VIEN *******************
            Dim dt As DataTable = objBll.Load_DanhSachSinhVienDangKyXetNganh2_List(Me.HeKhoaKhoaLop1.ID_lop_list)
            If Not dt.Columns.Contains("Trang_thai") Then dt.Columns.Add("Trang_thai")
            If dt IsNot Nothing Then
                ' The first semester item maps to 1, the second to 2.
                Dim Hoc_ky As Integer = Me.cmbHoc_ky.SelectedIndex + 1
                Dim Nam_hoc As String = cmbNam_hoc.Text

                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim KetThucHocKy1 As Boolean = False
                    Dim CoDiemHocKy1 As Boolean = False
                    ' The semester has ended when the selected year's first four characters are
                    ' greater than those of Nien_khoa, or equal with semester 2. With Nien_khoa
                    ' "2020-2024", "2020-2021" in semester 1 fails, semester 2 passes, and
                    ' "2021-2022" passes. An empty Nien_khoa fails. Non-numeric text throws, and
                    ' the catch below ends the whole search.
                    If dt.Rows(i).Item("Nien_khoa").ToString <> "" Then
                        Dim nh_1 As Integer = vb.Left(dt.Rows(i).Item("Nien_khoa").ToString, 4)
                        Dim nh_2 As Integer = vb.Left(Me.cmbNam_hoc.Text, 4)
                        If nh_2 = nh_1 Then
                            If Hoc_ky = 2 Then KetThucHocKy1 = True
                        ElseIf nh_2 > nh_1 Then
                            KetThucHocKy1 = True
                        End If
                    End If

                    '_____________ ĐK có điểm HK1 và tích lũy___________
                    Dim objDiem As New DiemSinhVien(Me.HeKhoaKhoaLop1.ID_he, CInt(dt.Rows(i).Item("ID_SV")), CInt(dt.Rows(i).Item("ID_dt")))
                    Dim TongKet As DataView = objDiem.Load_BangDiemToanKhoa()
                    If objDiem.DiemTongKet.Xep_hang <> "" And objDiem.DiemTongKet.Xep_hang <> "Yếu" Then
                        CoDiemHocKy1 = True
                    End If

                    '_________ Đánh dấu đủ điều kiện và Chưa đủ ___________
                    If KetThucHocKy1 And CoDiemHocKy1 Then
                        dt.Rows(i).Item("Trang_thai") = "Đủ điều kiện học ngành 2"
                    Else : dt.Rows(i).Item("Trang_thai") = "Không đủ điều kiện học ngành 2"
                    End If
                Next
            End If
            ' Binding a DataView is what lets select-all, the filters, approval and printing cast
            ' DataSource back to DataView.
            grdViewSinhVienNganh2DangKy.DataSource = dt.DefaultView
            ' Reapplies the text and date filters so fresh data respects what is already typed.
            Fillter_data(Nothing, Nothing)

            '********************* End LOAD DANH SÁCH SINH VIEN *******************
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Requires valid decision fields and a current row. It walks the filtered view, and for each
    ''' ticked row it checks eligibility again with the same rules as the search rather than reading
    ''' Trang_thai. Each qualifying student is inserted as a second-major record. Every processed
    ''' row's Ghi_chu is saved, and then the list is reloaded.
    ''' </summary>
    Private Sub cmdDuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDuyet_dang_ky.Click
        Try
            If CheckValidate() Then
                If Me.grdViewSinhVienNganh2DangKy.CurrentRow Is Nothing Then Exit Sub
                Dim objBll As New DanhSachNganh2_BLL
                Dim dv As DataView = CType(Me.grdViewSinhVienNganh2DangKy.DataSource, DataView)
                '**************** Thông tin đăng ký *************
                Dim count1 As Integer
                Dim count2 As Integer
                Dim Hoc_ky As Integer = Me.cmbHoc_ky.SelectedIndex + 1
                Dim Nam_hoc As String = cmbNam_hoc.Text
                For i As Integer = 0 To dv.Count - 1
                    If CType(dv.Item(i).Item("Chon"), Boolean) Then
                        Dim KetThucHocKy1 As Boolean = False
                        Dim CoDiemHocKy1 As Boolean = False
                        If dv.Item(i).Item("Nien_khoa").ToString <> "" Then
                            Dim nh_1 As Integer = vb.Left(dv.Item(i).Item("Nien_khoa").ToString, 4)
                            Dim nh_2 As Integer = vb.Left(Me.cmbNam_hoc.Text, 4)
                            If nh_2 = nh_1 Then
                                If Hoc_ky = 2 Then KetThucHocKy1 = True
                            ElseIf nh_2 > nh_1 Then
                                KetThucHocKy1 = True
                            End If
                        End If

                        '_____________ ĐK có điểm HK1 và tích lũy___________
                        Dim objDiem As New DiemSinhVien(Me.HeKhoaKhoaLop1.ID_he, CInt(dv.Item(i).Item("ID_SV")), CInt(dv.Item(i).Item("ID_dt")))
                        Dim TongKet As DataView = objDiem.Load_BangDiemToanKhoa()
                        If objDiem.DiemTongKet.Xep_hang <> "" And objDiem.DiemTongKet.Xep_hang <> "Yếu" Then
                            CoDiemHocKy1 = True
                        End If

                        '_________ Duyệt đăng ký học ngành 2__________
                        If KetThucHocKy1 And CoDiemHocKy1 Then
                            Dim objNganh2 As New DanhSachNganh2
                            objNganh2.ID_sv = CInt(dv.Item(i).Item("ID_SV"))
                            ' The second-major program is looked up from the row's
                            ' ID_chuyen_nganh2, the cohort combo's SelectedValue and the system. A
                            ' result of zero or less means no program exists.
                            objNganh2.ID_dt2 = objBll.Get_CTDT(CInt(dv.Item(i).Item("ID_chuyen_nganh2")), CInt(Me.cmbKhoa_hoc2.SelectedValue), Me.HeKhoaKhoaLop1.ID_he)
                            objNganh2.Hoc_ky = CInt(Me.cmbHoc_ky.Text)
                            objNganh2.Nam_hoc = Me.cmbNam_hoc.Text
                            objNganh2.So_qd = Me.txtSo_QD.Text
                            objNganh2.Ngay_qd = dtmNgay_qd.Value
                            objNganh2.Noi_dung = txtLy_do.Text
                            objNganh2.Ngung_hoc = False
                            objNganh2.Khoa_hoc2 = CInt(Me.cmbKhoa_hoc2.Text)
                            ' Exit For stops at this student, so later ticked rows are not
                            ' processed, while inserts already made stay. The summary and the
                            ' reload still run afterwards.
                            If objNganh2.ID_dt2 <= 0 Then
                                Thongbao("Chưa có chương trình đào tạo của khóa học " & Me.cmbKhoa_hoc2.SelectedValue.ToString & " và chuyên ngành đào tạo " & dv.Item(i).Item("Chuyen_nganh").ToString & " để gán ngành 2 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit For
                            End If
                            objBll.Insert_svDanhSachNganh2(objNganh2)
                            ' Written into the view so the reason update below sends it.
                            dv.Item(i).Item("Ghi_chu") = "Đã được xét học ngành thứ 2"
                            count1 += 1
                        Else
                            dv.Item(i).Item("Ghi_chu") = "Không đủ điều kiện học ngành 2: "
                            ' The reason is built by appending. If both rules fail, it ends "...:
                            ' Chưa kết thúc học kỳ đầu tiên; Xếp hạng học lực Yếu". If only the
                            ' ranking fails, the text after the colon starts with "; ".
                            If Not KetThucHocKy1 Then dv.Item(i).Item("Ghi_chu") += "Chưa kết thúc học kỳ đầu tiên"
                            If Not CoDiemHocKy1 Then dv.Item(i).Item("Ghi_chu") += "; Xếp hạng học lực " & objDiem.DiemTongKet.Xep_hang
                            count2 = count2 + 1
                        End If
                        ' Runs for eligible and ineligible rows alike, saving the Ghi_chu just
                        ' set.
                        objBll.Update_DanhSachNganh2DangKy_Lydo(CInt(dv.Item(i).Item("ID_SV")), dv.Item(i).Item("Ghi_chu").ToString)
                    End If
                Next
                ' Both counts are zero when no row was ticked, or when the first ticked row had no
                ' program; either way the "must select" message appears.
                If count1 > 0 Or count2 > 0 Then
                    If count1 > 0 Then Thongbao("Đã xét duyệt " & count1.ToString & " sinh viên đủ điều kiện ngành 2 thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    If count2 > 0 Then Thongbao("Có " & count2.ToString & " sinh viên không đủ điều kiện xét học ngành 2", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else : Thongbao("Bạn phải chọn sinh viên để xét duyệt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                ' Rebuilds the grid from the data layer, replacing the view edited above.
                cmdSearch_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the second-major registration rules dialog for the chosen system, and only when a
    ''' system is selected.
    ''' </summary>
    Private Sub cmdLich_dang_ky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLich_dang_ky.Click
        Try
            If Me.HeKhoaKhoaLop1.ID_he > 0 Then
                Dim frm As New frmQuyDinhDangKyHocNganh2
                frm.ID_he = Me.HeKhoaKhoaLop1.ID_he
                frm.ShowDialog()
            Else : Thongbao("Bạn phải chọn hệ đào tạo để quy định đăng ký 1", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim dv As DataView = CType(Me.grdViewSinhVienNganh2DangKy.DataSource, DataView)
        If dv Is Nothing Then Exit Sub
        Dim frm As New frmReportView
        Dim strTitleForm As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ THI HỌC NGÀNH 2"
        Dim SubTitle As String = ""
        ' dv.Table is the whole underlying table, so the report includes rows hidden by the
        ' current filter.
        frm.ShowDialog("DanhSachSinhvienDangkyNganh2", dv.Table, strTitleForm, SubTitle, "", "", False)
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Export As New ExportToExcel()
            Dim SheetName As String = ""
            ' Exports from the grid itself, so it covers the rows the grid currently shows.
            Export.ExportFromDataGridViewToExcel(Me.grdViewSinhVienNganh2DangKy, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' The catch does not rethrow, so the cursor is reset even after an export error.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters by status alone: it replaces the whole RowFilter, which drops the text and date
    ''' conditions. Any exception, including one raised before a search has bound data, is ignored
    ''' without a message.
    ''' </summary>
    Private Sub cmbTrang_thai_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTrang_thai.SelectedIndexChanged
        Try
            Dim dv As DataView = CType(Me.grdViewSinhVienNganh2DangKy.DataSource, DataView)
            Dim filter As String = "1=1"
            If Me.cmbTrang_thai.Text <> "" Then filter += " AND (Trang_thai ='" & Me.cmbTrang_thai.Text.Trim & "')"
            dv.RowFilter = filter
            Me.grdViewSinhVienNganh2DangKy.DataSource = dv
            labSo_ban_ghi.Text = dv.Count
        Catch ex As Exception

        End Try
    End Sub
End Class
