' Works out, for every student in the chosen classes, which certificates they hold and whether
' they meet a certificate-count requirement, then lets the user record the students who fail as an
' outstanding graduation item of type 1, or remove them. cmdTongHop_Click builds the evaluated
' list and keeps a copy in mdtDanhSachSinhVien, which cmbLoc_SelectedIndexChanged filters by
' result into the left grid. btnThem1_Click reads the ticked rows of that grid and inserts
' records, and btnXoa1_Click deletes ticked rows from the right grid. After each of these,
' cmdSearch_Click reloads the right grid. The class selector HeKhoaKhoaLop1 supplies the class
' list and specialization used by every query, so it must be loaded and chosen first.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Public Class frmXetDieuKienTotNghiepKhac
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemHocVu
    Dim clsChungChi As GarviLin.BLL.Business.LoaiChungChiDanhSachMon_BLL
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Snapshot of the last evaluated student table; cmbLoc_SelectedIndexChanged always binds a
    ''' fresh copy of it, so filtering never alters the stored result.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable

    Private Sub frmXetMonChungChi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The Delete key is passed to HandleCombo_Delkey together with this form.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If

    End Sub
    Private Sub frmTongHopNoChungChi__Load(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both grids are prepared before the class selector is filled, so they are ready when data
        ' is bound later.
        SetUpDataGridView(grdViewDanhSachChuaXet)
        SetUpDataGridView(grdViewDanhSachDaXet)

        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        ' Access rights are applied to the evaluate, add and delete buttons; Loader is raised only
        ' after this whole setup has run.
        mdlCommon.SetQuyenTruyCap(Nothing, cmdTongHop, btnThem1, btnXoa1)
        Loader = True
    End Sub

    Private Sub frmTongHopNoChungChi__Paint(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim r As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' The gradient spans the full form size at 90 degrees, so the two background colours blend
        ' from top to bottom; the brush is disposed right after filling because a new one is made
        ' on every paint.
        Dim b As Brush = New LinearGradientBrush(r, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the evaluated list in two passes over the students: first it gathers each student's
    ''' certificate names, then it sets Ly_do to "Đạt" or "Không đạt" by the rule chosen with the
    ''' radio buttons. Any exception, including CInt failing on an empty or non-numeric substitute
    ''' box, is caught and shown as a message, and then no grid is bound.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Dim clsCCDSM As GarviLin.BLL.Business.LoaiChungChiDanhSachMon_BLL
        Dim clsSV As GarviLin.BLL.Business.DanhSachSinhVien_BLL = Nothing
        Dim dtbBang_DanhSachSinhVien As Data.DataTable = Nothing
        Dim dtbChungChi As Data.DataTable = Nothing
        Dim dtvChungChi As Data.DataView = Nothing
        Dim dtvChungChiDangCap1 As Data.DataView = Nothing
        Dim dtvChungChiDangCap2 As Data.DataView = Nothing
        Dim dtvChungChiDangCap3 As Data.DataView = Nothing
        Dim strDSCCDat As String

        Try

            ' A specialization must be chosen, because the specialization-based rules filter on
            ' HeKhoaKhoaLop1.ID_chuyen_nganh.
            If HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedIndex < 0 Then
                mdlMsg.Thongbao("Bạn phải chọn đến chuyên ngành để xét!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If


            ' Only the required level-3 count is checked here; both substitute boxes are read
            ' later with CInt and must also hold numbers.
            If txtSo_chung_chi_dang_cap3.Text.Trim = "" Then
                mdlMsg.Thongbao("Bạn phải nhập số chứng chỉ đẳng cấp 3 cần đạt!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            '********************************Danh sách sinh viên**************************************
            clsSV = New GarviLin.BLL.Business.DanhSachSinhVien_BLL(HeKhoaKhoaLop1.ID_lop_list, False)
            dtbBang_DanhSachSinhVien = clsSV.Danh_sach_sinh_vien
            ' The two result columns are added only when they are missing, so the student table
            ' can be written to without a schema error.
            If Not dtbBang_DanhSachSinhVien.Columns.Contains("Chung_chi_da_dat") Then
                dtbBang_DanhSachSinhVien.Columns.Add("Chung_chi_da_dat", GetType(String))
            End If
            If Not dtbBang_DanhSachSinhVien.Columns.Contains("Ly_do") Then
                dtbBang_DanhSachSinhVien.Columns.Add("Ly_do", GetType(String))
            End If
            '********************************Danh sách sinh viên**************************************

            clsCCDSM = New GarviLin.BLL.Business.LoaiChungChiDanhSachMon_BLL

            '********************************Danh sách chứng chỉ**************************************
            dtbChungChi = clsCCDSM.Load_Danhsach_Chungchi_List(HeKhoaKhoaLop1.ID_lop_list)
            ' Each view is built on its own table, three copies and the original, because a table
            ' has one DefaultView; sharing it would let each RowFilter below overwrite the others
            ' while their counts are compared in the same test.
            dtvChungChi = dtbChungChi.Copy.DefaultView
            dtvChungChiDangCap1 = dtbChungChi.Copy.DefaultView
            dtvChungChiDangCap2 = dtbChungChi.Copy.DefaultView
            dtvChungChiDangCap3 = dtbChungChi.DefaultView
            '********************************Danh sách chứng chỉ**************************************

            For index1 As Integer = 0 To dtbBang_DanhSachSinhVien.Rows.Count - 1
                ' The filter matches ID_sv as a number, so the view holds only this student's
                ' certificate rows; the loop joins their Loai_chung_chi values, for example two
                ' rows A and B give "A, B", and no rows leave the string empty.
                dtvChungChi.RowFilter = "ID_sv = " & dtbBang_DanhSachSinhVien.Rows(index1).Item("ID_sv").ToString
                strDSCCDat = ""
                If dtvChungChi.Count > 0 Then
                    For idx As Integer = 0 To dtvChungChi.Count - 1
                        If strDSCCDat = "" Then
                            strDSCCDat += dtvChungChi.Item(idx).Item("Loai_chung_chi")
                        Else
                            strDSCCDat += ", " + dtvChungChi.Item(idx).Item("Loai_chung_chi")
                        End If
                    Next
                End If
                dtbBang_DanhSachSinhVien.Rows(index1).Item("Chung_chi_da_dat") = strDSCCDat
            Next
            ' Marks every row as unchanged after the name column has been filled, before the
            ' results are written.
            dtbBang_DanhSachSinhVien.AcceptChanges()

            For idx As Integer = 0 To dtbBang_DanhSachSinhVien.Rows.Count - 1
                ' Rule with no specialization condition: certificates of any specialization count.
                ' The first of the two substitute boxes holding a value above zero decides which
                ' substitute applies; when both are zero, only the count of certificates at level
                ' 3 or lower is used.
                If radKhong_ap_dung_dc_chuyen_nganh.Checked = True Then
                    dtvChungChiDangCap1.RowFilter = "Cap_do_chung_chi = 1 And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    dtvChungChiDangCap2.RowFilter = "Cap_do_chung_chi <= 2 And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    dtvChungChiDangCap3.RowFilter = "  Cap_do_chung_chi <= 3 And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    'Trường hợp đạt 1 đẳng 1 cấp bất kỳ
                    If CInt(txtSo_dang_cap1_thay_the.Text.Trim) > 0 Then
                        ' The student fails only when both counts fall short, so meeting either
                        ' threshold is enough. Example: substitute 1 and required 2; with no
                        ' level-1 certificate and one at level 3 or lower, 0<1 And 1<2 gives
                        ' "Không đạt"; with one level-1 certificate, 1<1 is false and the result
                        ' is "Đạt".
                        If dtvChungChiDangCap1.Count < CInt(txtSo_dang_cap1_thay_the.Text.Trim) And dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                            dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                        Else
                            dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                        End If
                    ElseIf CInt(txtSo_dang_cap2_thay_the.Text.Trim) > 0 Then
                        ' Same either-or test, with certificates at level 1 or 2 counted against
                        ' the second substitute box.
                        If dtvChungChiDangCap2.Count < CInt(txtSo_dang_cap2_thay_the.Text.Trim) And dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                            dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                        Else
                            dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                        End If
                    Else
                        ' With both substitutes at zero, the student passes only with at least the
                        ' required number of certificates at level 3 or lower.
                        If dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                            dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                        Else
                            dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                        End If
                    End If
                End If
                ' Rule requiring a level-1 certificate in the student's own specialization.
                ' dtvChungChi, free after the first pass, now holds those matches, and the other
                ' three views count only certificates from other specializations.
                If radDat_dang_cap1_chuyen_nganh.Checked = True Then ' Đạt Đẳng Cấp 1 Chuyên Nhành
                    dtvChungChi.RowFilter = "Cap_do_chung_chi = 1 And ID_chuyen_nganh_loai_chung_chi = " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & " And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    dtvChungChiDangCap1.RowFilter = "Cap_do_chung_chi = 1 And ID_chuyen_nganh_loai_chung_chi <> " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & " And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    dtvChungChiDangCap2.RowFilter = "Cap_do_chung_chi <= 2 And ID_chuyen_nganh_loai_chung_chi <> " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & " And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    dtvChungChiDangCap3.RowFilter = "  Cap_do_chung_chi <= 3 And ID_chuyen_nganh_loai_chung_chi <> " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & " And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    ' Without any qualifying certificate in the student's own specialization, the
                    ' student fails whatever the other counts are; with one, the same either-or
                    ' tests as the first rule decide, using certificates from other
                    ' specializations only.
                    If dtvChungChi.Count > 0 Then
                        If CInt(txtSo_dang_cap1_thay_the.Text.Trim) > 0 Then
                            If dtvChungChiDangCap1.Count < CInt(txtSo_dang_cap1_thay_the.Text.Trim) And dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                            Else
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                            End If
                        ElseIf CInt(txtSo_dang_cap2_thay_the.Text.Trim) > 0 Then
                            If dtvChungChiDangCap2.Count < CInt(txtSo_dang_cap2_thay_the.Text.Trim) And dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                            Else
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                            End If
                        Else
                            If dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                            Else
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                            End If
                        End If
                    Else
                        dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                    End If
                End If
                ' Same as the rule above, except that a level-1 or level-2 certificate in the
                ' student's own specialization meets the first requirement. If none of the three
                ' radio buttons is checked, Ly_do keeps no value.
                If radDat_dang_cap2_chuyen_nganh.Checked = True Then  'Đạt đẳng cấp 1 hoặc 2 chuyên ngành
                    dtvChungChi.RowFilter = "Cap_do_chung_chi <=2 And ID_chuyen_nganh_loai_chung_chi = " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & " And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    dtvChungChiDangCap1.RowFilter = "Cap_do_chung_chi = 1 And ID_chuyen_nganh_loai_chung_chi <> " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & " And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    dtvChungChiDangCap2.RowFilter = "Cap_do_chung_chi <= 2 And ID_chuyen_nganh_loai_chung_chi <> " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & " And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    dtvChungChiDangCap3.RowFilter = "  Cap_do_chung_chi <= 3 And ID_chuyen_nganh_loai_chung_chi <> " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString & " And ID_sv = " & dtbBang_DanhSachSinhVien.Rows(idx).Item("ID_sv").ToString
                    If dtvChungChi.Count > 0 Then
                        If CInt(txtSo_dang_cap1_thay_the.Text.Trim) > 0 Then
                            If dtvChungChiDangCap1.Count < CInt(txtSo_dang_cap1_thay_the.Text.Trim) And dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                            Else
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                            End If
                        ElseIf CInt(txtSo_dang_cap2_thay_the.Text.Trim) > 0 Then
                            If dtvChungChiDangCap2.Count < CInt(txtSo_dang_cap2_thay_the.Text.Trim) And dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                            Else
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                            End If
                        Else
                            If dtvChungChiDangCap3.Count < CInt(txtSo_chung_chi_dang_cap3.Text.Trim) Then
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                            Else
                                dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Đạt"
                            End If
                        End If
                    Else
                        dtbBang_DanhSachSinhVien.Rows(idx).Item("Ly_do") = "Không đạt"
                    End If
                End If
            Next
            ' The snapshot must be taken before the filter combo is reset, because the combo's
            ' change handler binds a copy of it.
            mdtDanhSachSinhVien = dtbBang_DanhSachSinhVien.Copy
            ' When the index actually changes, this fires cmbLoc_SelectedIndexChanged, which binds
            ' an unfiltered copy. The next line then binds the live table's own view, so that view
            ' is what the grid ends up showing.
            cmbLoc.SelectedIndex = 0
            grdViewDanhSachChuaXet.DataSource = dtbBang_DanhSachSinhVien.DefaultView
            labSo_sv.Text = dtbBang_DanhSachSinhVien.DefaultView.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintDanhSachDaCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachDaCap.Click
        Try

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintDanhSachChuaCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachChuaCap.Click
        Try

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnThem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThem1.Click

        Try
            Dim clsGhiDiemCDVS As GarviLin.BLL.Business.DanhSachNoTotNghiepKhac_BLL
            Dim dtvGhiDiemCD As Data.DataView
            Dim objNoTotNghiepKhac As GarviLin.Entity.Entity.DanhSachNoTotNghiepKhac = Nothing
            ' EndEdit together with moving focus to the button commits any checkbox still being
            ' edited, so the Chon values read below are current.
            grdViewDanhSachChuaXet.EndEdit()
            btnThem1.Select()

            clsGhiDiemCDVS = New GarviLin.BLL.Business.DanhSachNoTotNghiepKhac_BLL
            ' Index 2 is the filter named in the message below, which asks for the failing list to
            ' be chosen; records are inserted only from that filtered view of the left grid.
            If cmbLoc.SelectedIndex = 2 Then
                dtvGhiDiemCD = grdViewDanhSachChuaXet.DataSource

                For index As Integer = 0 To dtvGhiDiemCD.Count - 1
                    ' Chon is compared with both 1 and True, so a ticked row is found whether the
                    ' column stores a number or a Boolean.
                    If dtvGhiDiemCD.Item(index).Item("Chon") = 1 Or dtvGhiDiemCD.Item(index).Item("Chon") = True Then
                        objNoTotNghiepKhac = New GarviLin.Entity.Entity.DanhSachNoTotNghiepKhac
                        ' Type 1 is the same key that cmdSearch_Click loads and btnXoa1_Click
                        ' deletes, so the three handlers operate on one set of records.
                        objNoTotNghiepKhac.ID_loai_no_khac = 1
                        objNoTotNghiepKhac.ID_sv = dtvGhiDiemCD.Item(index).Item("ID_sv")
                        objNoTotNghiepKhac.Noi_dung = dtvGhiDiemCD.Item(index).Item("Chung_chi_da_dat")
                        objNoTotNghiepKhac.Ly_do = dtvGhiDiemCD.Item(index).Item("Ly_do")

                        objNoTotNghiepKhac.CreateUserName = gobjUser.UserName

                        ' A student who already has a record of this type is skipped, so adding
                        ' the same selection twice creates no duplicates.
                        If Not clsGhiDiemCDVS.DanhSachNoTotNghiepKhac_CheckExits(objNoTotNghiepKhac.ID_sv, objNoTotNghiepKhac.ID_loai_no_khac) Then
                            clsGhiDiemCDVS.Insert_DanhSachNoTotNghiepKhac(objNoTotNghiepKhac)
                        End If
                    End If
                Next
            Else
                mdlMsg.Thongbao("Bạn phải chọn Lọc danh sách không đạt để thêm!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Reloads the right grid so that the new records appear there before the success
            ' message is shown.
            cmdSearch_Click(sender, e)
            mdlMsg.Thongbao("Thêm thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoa1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa1.Click
        Try
            Dim clsGhiDiem As GarviLin.BLL.Business.DanhSachNoTotNghiepKhac_BLL
            Dim dtvGhiDiem As Data.DataView

            grdViewDanhSachDaXet.EndEdit()
            btnXoa1.Select()

            clsGhiDiem = New GarviLin.BLL.Business.DanhSachNoTotNghiepKhac_BLL

            ' The grid source is read back as a DataView; cmdSearch_Click binds it that way, so
            ' this handler expects the right grid to have been loaded first.
            dtvGhiDiem = grdViewDanhSachDaXet.DataSource

            For index As Integer = 0 To dtvGhiDiem.Count - 1
                If dtvGhiDiem.Item(index).Item("Chon") = 1 Or dtvGhiDiem.Item(index).Item("Chon") = True Then
                    ' Each ticked row is deleted by its ID_sv and type 1. The success message is
                    ' shown before the right grid is reloaded.
                    clsGhiDiem.Delete_DanhSachNoTotNghiepKhac(dtvGhiDiem.Item(index).Item("ID_sv"), 1)
                End If
            Next
            mdlMsg.Thongbao("Xóa thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmdSearch_Click(sender, e)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcelDaCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelDaCap.Click
        ' The wait cursor is set before the nested Try blocks, and the default cursor is restored
        ' after them, so it is reset even when the export raises an error.
        Me.Cursor = Cursors.WaitCursor
        Try

            Me.Cursor = Cursors.WaitCursor
            Try
                If grdViewDanhSachDaXet.DataSource IsNot Nothing Then
                    Dim ex As ExportToExcel = New ExportToExcel
                    Dim FILE_NAME As String = ""
                    ' The right grid is passed as is, so the export follows its current rows and
                    ' columns, written in Times New Roman 12.
                    ex.ExportFromDataGridViewToExcel(grdViewDanhSachDaXet, Nothing, 1, 1, "Times New Roman", 12)
                Else
                    mdlMsg.Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdExcelChuaCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelChuaCap.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            ' Export is skipped with a notice when no evaluation has bound data yet; otherwise the
            ' left grid is exported with its current filter, in the same font settings as the
            ' other export.
            If grdViewDanhSachChuaXet.DataSource IsNot Nothing Then
                Dim ex As ExportToExcel = New ExportToExcel
                Dim FILE_NAME As String = ""
                ex.ExportFromDataGridViewToExcel(grdViewDanhSachChuaXet, Nothing, 1, 1, "Times New Roman", 12)
            Else
                mdlMsg.Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrint_CC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Dim clsNo As New GarviLin.BLL.Business.DanhSachNoTotNghiepKhac_BLL
            Dim dtbNo_TN As Data.DataTable
            ' Loads the stored type-1 records for the selected classes into the right grid; the
            ' add and delete handlers call this to refresh.
            dtbNo_TN = clsNo.Load_DanhSachNoTotNghiepKhac_List(HeKhoaKhoaLop1.ID_lop_list, 1)
            grdViewDanhSachDaXet.DataSource = dtbNo_TN.DefaultView
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub radKhong_ap_dung_dc_chuyen_nganh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radKhong_ap_dung_dc_chuyen_nganh.CheckedChanged

    End Sub

    Private Sub cmbLoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLoc.SelectedIndexChanged
        Try
            ' Every change works on a new copy of the snapshot, so the filters do not stack up and
            ' the stored result stays whole.
            Dim dtvLoc As Data.DataView = mdtDanhSachSinhVien.Copy.DefaultView
            If cmbLoc.SelectedIndex > 0 Then
                If cmbLoc.SelectedIndex = 0 Then
                    grdViewDanhSachChuaXet.DataSource = dtvLoc
                    labSo_sv.Text = dtvLoc.Count
                Else
                    ' The filter matches Ly_do to the combo text, so the item texts must equal the
                    ' stored values "Đạt" and "Không đạt" exactly, or the view comes out empty;
                    ' index 0 shows every row without a filter.
                    dtvLoc.RowFilter = "Ly_do = '" & cmbLoc.Text & "'"
                    grdViewDanhSachChuaXet.DataSource = dtvLoc
                    labSo_sv.Text = dtvLoc.Count
                End If
            Else
                grdViewDanhSachChuaXet.DataSource = dtvLoc
                labSo_sv.Text = dtvLoc.Count
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on every row of the view currently bound to the left grid, so with a filter active
    ''' only the rows shown are ticked or unticked; it does nothing before an evaluation has run.
    ''' </summary>
    Private Sub optAllNganh11_CheckedChanged(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) Handles optAllNganh11.CheckedChanged
        Try
            Dim dtv As DataView
            dtv = grdViewDanhSachChuaXet.DataSource
            If Not dtv Is Nothing Then
                For idx As Integer = 0 To dtv.Count - 1
                    If optAllNganh11.Checked = True Then
                        dtv.Item(idx).Item("Chon") = True
                    Else
                        dtv.Item(idx).Item("Chon") = False
                    End If
                Next

                grdViewDanhSachChuaXet.DataSource = dtv
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same tick-all behaviour for the right grid, whose rows then feed btnXoa1_Click.
    ''' </summary>
    Private Sub optAllNganh12_CheckedChanged(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) Handles optAllNganh12.CheckedChanged
        Try
            Dim dtv As DataView
            dtv = grdViewDanhSachDaXet.DataSource
            If Not dtv Is Nothing Then
                For idx As Integer = 0 To dtv.Count - 1
                    If optAllNganh12.Checked = True Then
                        dtv.Item(idx).Item("Chon") = True
                    Else
                        dtv.Item(idx).Item("Chon") = False
                    End If
                Next

                grdViewDanhSachDaXet.DataSource = dtv
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
