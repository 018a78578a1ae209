' Print handlers on the graduation review form that turn the form's grids into reports shown
' through frmReportView. The handlers for students who qualify build titles from the round and
' academic-year combos. They count each classification with successive RowFilter passes on a copy
' of the grid table, write the counts and percentages into temporary columns on the last row, show
' the report, and then remove those columns. The handlers for students who do not qualify pass the
' grid's view straight to a named report, and the transcript handler prints one transcript for
' each ticked student in that grid. Two CheckedChanged handlers tick or untick every row of their
' grids.
Imports GarviLin.BLL
Imports GarviLin.BLL.DataTransfer
Imports GarviLin.Catalogue
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore
Imports GarviLin.MarkCore.Business
Imports GarviLin.Machine
Imports GarviLin.UniLibrary

Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the qualified list with report "DanhSachTotNghiep_LT". cmdPrint_LT_TC_Click repeats
    ''' the same steps and differs only in the report name, so any change to the statistics or
    ''' titles has to be made in both.
    ''' </summary>
    Private Sub cmdPrint_LT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim dt As DataTable
            ' Late-bound: the grid's DataSource must expose a Table, as a DataView does. dt is
            ' that underlying table, so the columns added below change the grid's own data until
            ' they are removed.
            dt = Me.grdViewTotNghiep.DataSource.Table
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If
            Dim Tieu_de As String
            ' The round number is the combo's zero-based index plus one, so the first entry prints
            ' as round 1.
            Tieu_de = "DANH SÁCH SINH VIÊN ĐỦ ĐIỀU KIỆN TỐT NGHIỆP ĐỢT " & (Me.cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & Me.cmbNam_hoc.Text
            Dim Tieu_de1 As String = Me.HeKhoaKhoaLop1.Tieu_de.ToUpper() ' Lấy dữ liệu
            Dim Ky_thi As String = "Kỳ thi ngày ..... tháng ...... năm ......."

            Dim nam As String, thang As String, ngay As String
            Dim Kem_theo_quyet_dinh As String = ""
            ' The decision number and date are read from the first row only, so the whole list is
            ' treated as sharing one decision. An empty date leaves ngay, thang and nam unset, and
            ' the concatenation then prints the words "ngày", "tháng" and "năm" with nothing after
            ' them.
            If Not dt.Rows(0)("Ngay_quyet_dinh").ToString = "" Then
                ngay = CType(dt.Rows(0)("Ngay_quyet_dinh"), Date).Day
                thang = CType(dt.Rows(0)("Ngay_quyet_dinh"), Date).Month
                nam = CType(dt.Rows(0)("Ngay_quyet_dinh"), Date).Year
            End If
            Kem_theo_quyet_dinh = "(Kèm theo Quyết định số: " + dt.Rows(0)("So_quyet_dinh").ToString + " ngày " + ngay + " tháng " + thang + " năm " + nam + " của Hiệu trưởng " + Me.Ten_truong + ") "

            Dim f As New frmReportView

            Dim xs As Integer = 0
            Dim gioi As Integer = 0
            Dim kha As Integer = 0
            Dim tbk As Integer = 0
            Dim tb As Integer = 0

            Dim ptxs As Double = 0
            Dim ptgioi As Double = 0
            Dim ptkha As Double = 0
            Dim pttbk As Double = 0
            Dim pttb As Double = 0
            If dt.Rows.Count > 0 Then

                Dim dtReport As DataTable
                ' Counting runs on a copy, so changing RowFilter here does not disturb the view
                ' the grid is showing.
                dtReport = dt.Copy()
                ' A row is accepted either by its code in Ma_xep_loai or by its text in
                ' Xep_loai_tot_nghiep, and DefaultView.Count then gives the rows in that class.
                ' The percentage is that count over all rows times 100: 6 matches out of 40 rows
                ' gives 15.
                dtReport.DefaultView.RowFilter = "Ma_xep_loai='XS' OR Xep_loai_tot_nghiep='Xuất sắc'"
                If dtReport.DefaultView.Count > 0 Then
                    xs = dtReport.DefaultView.Count
                    ptxs = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If

                dtReport.DefaultView.RowFilter = "Ma_xep_loai='GI' OR Xep_loai_tot_nghiep='Giỏi'"
                If dtReport.DefaultView.Count > 0 Then
                    gioi = dtReport.DefaultView.Count
                    ptgioi = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If


                ' This class matches two codes, 'K' and 'KH', as well as the label.
                dtReport.DefaultView.RowFilter = "Ma_xep_loai='K' OR Ma_xep_loai='KH' OR Xep_loai_tot_nghiep='Khá'"
                If dtReport.DefaultView.Count > 0 Then
                    kha = dtReport.DefaultView.Count
                    ptkha = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If

                dtReport.DefaultView.RowFilter = "Ma_xep_loai='TBK' OR Xep_loai_tot_nghiep='TB khá'"
                If dtReport.DefaultView.Count > 0 Then
                    tbk = dtReport.DefaultView.Count
                    pttbk = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If

                dtReport.DefaultView.RowFilter = "Ma_xep_loai='TB' OR Xep_loai_tot_nghiep='Trung bình'"
                If dtReport.DefaultView.Count > 0 Then
                    tb = dtReport.DefaultView.Count
                    pttb = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If
            End If


            ' The columns are added without a type, so the counts and percentages are stored as
            ' strings.
            dt.Columns.Add("Xs")
            dt.Columns.Add("PTXs")
            dt.Columns.Add("Gioi")
            dt.Columns.Add("PTGioi")
            dt.Columns.Add("Kha")
            dt.Columns.Add("PTKha")
            dt.Columns.Add("TBK")
            dt.Columns.Add("PTTBK")
            dt.Columns.Add("TB")
            dt.Columns.Add("PTTB")

            ' The totals go only into the last row, and every other row keeps DBNull in these
            ' columns. Percentages are rounded to two places: 1 of 3 rows gives 33.333..., which
            ' is stored as 33.33.
            dt.Rows(dt.Rows.Count - 1)("Xs") = xs
            dt.Rows(dt.Rows.Count - 1)("PTXs") = Math.Round(ptxs, 2)
            dt.Rows(dt.Rows.Count - 1)("Gioi") = gioi
            dt.Rows(dt.Rows.Count - 1)("PTGioi") = Math.Round(ptgioi, 2)
            dt.Rows(dt.Rows.Count - 1)("Kha") = kha
            dt.Rows(dt.Rows.Count - 1)("PTKha") = Math.Round(ptkha, 2)
            dt.Rows(dt.Rows.Count - 1)("TBK") = tbk
            dt.Rows(dt.Rows.Count - 1)("PTTBK") = Math.Round(pttbk, 2)

            dt.Rows(dt.Rows.Count - 1)("TB") = tb
            dt.Rows(dt.Rows.Count - 1)("PTTB") = Math.Round(pttb, 2)

            Dim dv As DataView
            dv = dt.DefaultView
            ' Sorted by student code, then given name, then family name.
            dv.Sort = "Ma_sv ASC, Ten ASC, Ho ASC"
            ' ShowDialog blocks until the report window closes, so the removal below runs only
            ' after the report has read the extra columns.
            f.ShowDialog("DanhSachTotNghiep_LT", dv, Tieu_de, Tieu_de1, Ky_thi, Kem_theo_quyet_dinh, False)

            ' Removing the columns returns the grid table to its earlier schema, so the next print
            ' can add them again without a duplicate-name error.
            dt.Columns.Remove("Xs")
            dt.Columns.Remove("PTXs")
            dt.Columns.Remove("Gioi")
            dt.Columns.Remove("PTGioi")
            dt.Columns.Remove("Kha")
            dt.Columns.Remove("PTKha")
            dt.Columns.Remove("TBK")
            dt.Columns.Remove("PTTBK")
            dt.Columns.Remove("TB")
            dt.Columns.Remove("PTTB")

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as cmdPrint_LT_Click, shown with report "DanhSachTotNghiep_LT_TC".
    ''' </summary>
    Private Sub cmdPrint_LT_TC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim dt As DataTable
            dt = Me.grdViewTotNghiep.DataSource.Table
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If
            Dim Tieu_de As String
            Tieu_de = "DANH SÁCH SINH VIÊN ĐỦ ĐIỀU KIỆN TỐT NGHIỆP ĐỢT " & (Me.cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & Me.cmbNam_hoc.Text
            Dim Tieu_de1 As String = Me.HeKhoaKhoaLop1.Tieu_de.ToUpper() ' Lấy dữ liệu
            Dim Ky_thi As String = "Kỳ thi ngày ..... tháng ...... năm ......."

            Dim nam As String, thang As String, ngay As String
            Dim Kem_theo_quyet_dinh As String = ""
            If Not dt.Rows(0)("Ngay_quyet_dinh").ToString = "" Then
                ngay = CType(dt.Rows(0)("Ngay_quyet_dinh"), Date).Day
                thang = CType(dt.Rows(0)("Ngay_quyet_dinh"), Date).Month
                nam = CType(dt.Rows(0)("Ngay_quyet_dinh"), Date).Year
            End If
            Kem_theo_quyet_dinh = "(Kèm theo Quyết định số: " + dt.Rows(0)("So_quyet_dinh").ToString + " ngày " + ngay + " tháng " + thang + " năm " + nam + " của Hiệu trưởng " + Me.Ten_truong + ") "

            Dim f As New frmReportView

            Dim xs As Integer = 0
            Dim gioi As Integer = 0
            Dim kha As Integer = 0
            Dim tbk As Integer = 0
            Dim tb As Integer = 0

            Dim ptxs As Double = 0
            Dim ptgioi As Double = 0
            Dim ptkha As Double = 0
            Dim pttbk As Double = 0
            Dim pttb As Double = 0
            If dt.Rows.Count > 0 Then

                Dim dtReport As DataTable
                ' Same filters and arithmetic as the first print handler. A class with no matching
                ' row keeps a count and a percentage of zero.
                dtReport = dt.Copy()
                dtReport.DefaultView.RowFilter = "Ma_xep_loai='XS' OR Xep_loai_tot_nghiep='Xuất sắc'"
                If dtReport.DefaultView.Count > 0 Then
                    xs = dtReport.DefaultView.Count
                    ptxs = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If

                dtReport.DefaultView.RowFilter = "Ma_xep_loai='GI' OR Xep_loai_tot_nghiep='Giỏi'"
                If dtReport.DefaultView.Count > 0 Then
                    gioi = dtReport.DefaultView.Count
                    ptgioi = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If


                dtReport.DefaultView.RowFilter = "Ma_xep_loai='K' OR Ma_xep_loai='KH' OR Xep_loai_tot_nghiep='Khá'"
                If dtReport.DefaultView.Count > 0 Then
                    kha = dtReport.DefaultView.Count
                    ptkha = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If

                dtReport.DefaultView.RowFilter = "Ma_xep_loai='TBK' OR Xep_loai_tot_nghiep='TB khá'"
                If dtReport.DefaultView.Count > 0 Then
                    tbk = dtReport.DefaultView.Count
                    pttbk = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If

                dtReport.DefaultView.RowFilter = "Ma_xep_loai='TB' OR Xep_loai_tot_nghiep='Trung bình'"
                If dtReport.DefaultView.Count > 0 Then
                    tb = dtReport.DefaultView.Count
                    pttb = dtReport.DefaultView.Count / dtReport.Rows.Count * 100
                End If
            End If


            dt.Columns.Add("Xs")
            dt.Columns.Add("PTXs")
            dt.Columns.Add("Gioi")
            dt.Columns.Add("PTGioi")
            dt.Columns.Add("Kha")
            dt.Columns.Add("PTKha")
            dt.Columns.Add("TBK")
            dt.Columns.Add("PTTBK")
            dt.Columns.Add("TB")
            dt.Columns.Add("PTTB")

            dt.Rows(dt.Rows.Count - 1)("Xs") = xs
            dt.Rows(dt.Rows.Count - 1)("PTXs") = Math.Round(ptxs, 2)
            dt.Rows(dt.Rows.Count - 1)("Gioi") = gioi
            dt.Rows(dt.Rows.Count - 1)("PTGioi") = Math.Round(ptgioi, 2)
            dt.Rows(dt.Rows.Count - 1)("Kha") = kha
            dt.Rows(dt.Rows.Count - 1)("PTKha") = Math.Round(ptkha, 2)
            dt.Rows(dt.Rows.Count - 1)("TBK") = tbk
            dt.Rows(dt.Rows.Count - 1)("PTTBK") = Math.Round(pttbk, 2)

            dt.Rows(dt.Rows.Count - 1)("TB") = tb
            dt.Rows(dt.Rows.Count - 1)("PTTB") = Math.Round(pttb, 2)

            Dim dv As DataView
            dv = dt.DefaultView
            dv.Sort = "Ma_sv ASC, Ten ASC, Ho ASC"
            ' The extra columns are removed only after this dialog returns.
            f.ShowDialog("DanhSachTotNghiep_LT_TC", dv, Tieu_de, Tieu_de1, Ky_thi, Kem_theo_quyet_dinh, False)

            dt.Columns.Remove("Xs")
            dt.Columns.Remove("PTXs")
            dt.Columns.Remove("Gioi")
            dt.Columns.Remove("PTGioi")
            dt.Columns.Remove("Kha")
            dt.Columns.Remove("PTKha")
            dt.Columns.Remove("TBK")
            dt.Columns.Remove("PTTBK")
            dt.Columns.Remove("TB")
            dt.Columns.Remove("PTTB")

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the students who do not qualify straight from the grid's DataView, and shows nothing
    ''' when the view is empty. Unlike the qualified lists, the round here is the combo's displayed
    ''' text, not its index plus one.
    ''' </summary>
    Private Sub cmdPrintDSChuaTN_Mau25_43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDSChuaTN_Mau25_43.Click
        Try
            Dim dv As DataView = Me.grdViewChuaTotNghiep.DataSource
            If dv.Count > 0 Then


                Dim Tieu_de As String = "DANH SÁCH SINH VIÊN CHƯA ĐỦ ĐIỀU KIỆN TỐT NGHIỆP"

                Dim Tieu_de_sub As String = "Xét tốt nghiệp đợt " & Me.cmbLan_thu.Text & " Năm học " & Me.cmbNam_hoc.Text

                ' The unit heading is passed as it is, not upper-cased as in the qualified lists.
                Dim Truong As String = Me.HeKhoaKhoaLop1.Tieu_de
                Dim f As New frmReportView

                f.ShowDialog("DanhSachChuaTotNghiepMau2", dv, Tieu_de, Tieu_de_sub, Truong, "", False)

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same not-qualified list, shown with report "DanhSachChuaTotNghiep40" and without the unit
    ''' heading.
    ''' </summary>
    Private Sub cmdDanhSachChuaTotNghiep40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dv As DataView = Me.grdViewChuaTotNghiep.DataSource
            If dv.Count > 0 Then

                Dim Tieu_de As String = "DANH SÁCH SINH VIÊN CHƯA ĐỦ ĐIỀU KIỆN TỐT NGHIỆP"

                Dim Tieu_de_sub As String = "Xét tốt nghiệp đợt " & Me.cmbLan_thu.Text & " Năm học " & Me.cmbNam_hoc.Text

                Dim f As New frmReportView

                f.ShowDialog("DanhSachChuaTotNghiep40", dv, Tieu_de, Tieu_de_sub, "", "", False)

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' This handler and cmdPtrintChuaTN_LT_TC_Click both open "DanhSachChuaTotNghiep_LT" with the
    ''' same arguments.
    ''' </summary>
    Private Sub cmdPrint_ChuaTN_LT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dv As DataView = Me.grdViewChuaTotNghiep.DataSource
            If dv.Count > 0 Then

                Dim Tieu_de As String = "DANH SÁCH SINH VIÊN CHƯA ĐỦ ĐIỀU KIỆN TỐT NGHIỆP"

                Dim Tieu_de_sub As String = "Xét tốt nghiệp đợt " & Me.cmbLan_thu.Text & " Năm học " & Me.cmbNam_hoc.Text

                Dim f As New frmReportView

                f.ShowDialog("DanhSachChuaTotNghiep_LT", dv, Tieu_de, Tieu_de_sub, "", "", False)

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPtrintChuaTN_LT_TC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dv As DataView = Me.grdViewChuaTotNghiep.DataSource
            If dv.Count > 0 Then

                Dim Tieu_de As String = "DANH SÁCH SINH VIÊN CHƯA ĐỦ ĐIỀU KIỆN TỐT NGHIỆP"

                Dim Tieu_de_sub As String = "Xét tốt nghiệp đợt " & Me.cmbLan_thu.Text & " Năm học " & Me.cmbNam_hoc.Text

                Dim f As New frmReportView

                f.ShowDialog("DanhSachChuaTotNghiep_LT", dv, Tieu_de, Tieu_de_sub, "", "", False)

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Chooses one of two form-25 routines by the upper-cased Don_vi_su_dung: one unit code selects
    ''' the first routine, and every other value selects the second. Exceptions from either routine
    ''' are reported in a message box.
    ''' </summary>
    Private Sub cmdPrintDSDiemTN_Mau25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Don_vi_su_dung.ToUpper = "CDYTTH" Then
                Me.cmdPrintDSDiemTN_Mau2543_CALSALIN()
            Else
                Me.cmdPrintDSTN_Mau25_GARVILIN()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same dispatch on Don_vi_su_dung for the form-40 printouts.
    ''' </summary>
    Private Sub cmdPrintDSDiemTN_Mau40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Don_vi_su_dung.ToUpper = "CDYTTH" Then
                Me.cmdPrintDSDiemTN_Mau_40_CalsaLin()
            Else

                Me.cmdPrintDSTN_Mau40_GARVILIN()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the commendation list from the business layer for the selected system, faculty and
    ''' intake. The inner Catch handles load and report errors, so the outer one only receives what
    ''' escapes the inner message box.
    ''' </summary>
    Private Sub cmdPtrintKhenthuongTotNghiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPtrintKhenthuongTotNghiep.Click
        Try

            Try
                Dim objDanhSachTotNghiep_BLL As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL()

                Dim ID_he As Integer = Me.HeKhoaKhoaLop1.ID_he
                Dim ID_khoa As Integer = Me.HeKhoaKhoaLop1.ID_khoa
                Dim Khoa_hoc As Integer = Me.HeKhoaKhoaLop1.Khoa_hoc
                ' A Khoa_hoc of 0 or less means no intake is chosen, so the user is told to pick
                ' one and nothing is printed.
                If Khoa_hoc > 0 Then
                    Dim dt As DataTable
                    dt = objDanhSachTotNghiep_BLL.Load_DanhSachTotNghiep_KhenThuong(ID_he, ID_khoa, Khoa_hoc)

                    Dim f_report As New frmReportView
                    f_report.ShowDialog("DanhSachTotNghiepKhenThuong", dt.DefaultView, "", "", "", "", False)
                Else
                    Thongbao("Bạn phải chọn đến khóa học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub

                End If


            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints one transcript for each ticked student in the not-qualified grid. This method has no
    ''' Try, so an exception raised here is not caught within it.
    ''' </summary>
    Private Sub cmdPrint_bang_diem_Chua_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_bang_diem_Chua_TN.Click
        If Me.grdViewChuaTotNghiep.DataSource Is Nothing Then
            Exit Sub
        End If
        Dim dv As DataView = Me.grdViewChuaTotNghiep.DataSource
        Dim So_sv_thuc_in As Integer = 0
        Dim ID_he As Integer
        ' When gNganh_xet_tot_nghiep is 1, the system ID comes from HeKhoaKhoaLop1 and the
        ' main-major transcript is loaded. Any other value uses HeKhoaKhoaNganh21 and the
        ' second-major loader.
        If gNganh_xet_tot_nghiep = 1 Then
            ID_he = Me.HeKhoaKhoaLop1.ID_he
        Else
            ID_he = Me.HeKhoaKhoaNganh21.ID_he
        End If

        If dv.Count > 0 Then
            Me.cmbNam_hoc.Focus()
            Dim bllChungChi As New GarviLin.BLL.Business.LoaiChungChiDanhSachMon_BLL
            For i As Integer = 0 To dv.Count - 1

                ' A row counts as ticked only if Chon is non-empty and converts to True. An empty
                ' Chon is skipped before CBool is reached.
                If Not dv(i)("Chon").ToString = "" AndAlso CBool(dv(i)("Chon")) = True Then
                    Dim diemSinhVienBC As New DiemSinhVien(ID_he, CInt(dv(i)("ID_sv").ToString), CInt(dv(i)("ID_dt").ToString))
                    ' The student's certificate list is loaded for every ticked student but is
                    ' used only in one unit's branch below.
                    Dim dtChungChi As DataView = bllChungChi.Load_danhsach_chungchi_ID_sv(CInt(dv(i)("ID_sv").ToString)).DefaultView
                    Dim print As New frmReportView

                    Dim loai_bao_cao As String = ""
                    Dim Ma_sv As String = dv(i)("Ma_sv")


                    ' The counter rises before the transcript is printed. It drives both the
                    ' nothing-selected warning and the success message.
                    So_sv_thuc_in += 1
                    Dim dtssv As DataView
                    If gNganh_xet_tot_nghiep = 1 Then
                        dtssv = diemSinhVienBC.Load_BangDiemSinhVienTotNghiep
                    Else
                        dtssv = diemSinhVienBC.Load_BangDiemSinhVienTotNghiepNganh2
                    End If

                    ' Mid is 1-based, so this reads the third character of the code: "AB7..."
                    ' selects the title with the address-based training suffix.
                    If Mid(Ma_sv, 3, 1) = "7" Then
                        loai_bao_cao = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY - ĐÀO TẠO THEO ĐỊA CHỈ"
                    Else
                        loai_bao_cao = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY"

                    End If

                    ' Graduation subjects are split into a separate part when the regulation flag
                    ' Tach_mon_tot_nghiep_rieng is 1 or Don_vi_su_dung matches one of the listed
                    ' unit codes.
                    If diemSinhVienBC.QuyChe.Tach_mon_tot_nghiep_rieng = 1 Or Don_vi_su_dung.ToUpper = "CDDLHN" Or Don_vi_su_dung.ToUpper = "CDYTTH" Or Don_vi_su_dung.ToUpper = "DHCNDA" Or Don_vi_su_dung.ToUpper = "DHDAINAM" Then

                        ' The graduation part is filtered on an independent copy, because dtssv's
                        ' own RowFilter is replaced next. A second filter on the same view would
                        ' overwrite the first one.
                        Dim dv_tot_nghiep As DataView = dtssv.Table.Copy.DefaultView


                        dv_tot_nghiep.RowFilter = "Mon_tot_nghiep=1 OR Mon_dk_tn=1 OR Mon_khoa_luan=1"
                        ' The two filters are complements over the three flags: a row with any
                        ' flag set goes to the sub-report, and a row with all three at zero stays
                        ' in the main body.
                        dtssv.RowFilter = "Mon_tot_nghiep=0 AND Mon_dk_tn=0 AND Mon_khoa_luan=0"
                        If Don_vi_su_dung = "DHLDXH2" Or diemSinhVienBC.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                            ' Appends to the filter, giving "Mon_tot_nghiep=0 AND Mon_dk_tn=0 AND
                            ' Mon_khoa_luan=0 AND Khong_tinh_TBCHT=0", so rows flagged as outside
                            ' the average are dropped from the main body. The regulation flag is
                            ' compared with the string "1".
                            dtssv.RowFilter &= " AND Khong_tinh_TBCHT=0"
                        End If
                        If Don_vi_su_dung.ToUpper = "DHDAINAM" Then
                            ' Tách riêng bảng điểm

                            Dim dtNuaDau As New DataTable
                            Dim dtNuaSau As New DataTable
                            ' Clone copies the schema without any rows, which gives two empty
                            ' tables of the same shape. TachBangDiem receives them through their
                            ' default views along with the filtered main view, and the results
                            ' feed sub-reports 1 and 2.
                            dtNuaDau = dtssv.Table.Clone()
                            dtNuaSau = dtssv.Table.Clone
                            diemSinhVienBC.TachBangDiem(dtssv, dtNuaDau.DefaultView, dtNuaSau.DefaultView)
                            ' For this unit the graduation sub-report is narrowed further:
                            ' Mon_dk_tn rows are left out, and so are rows outside the average.
                            dv_tot_nghiep.RowFilter = "(Mon_tot_nghiep=1 OR Mon_khoa_luan=1) AND Khong_tinh_TBCHT=0"
                            print.InBangDiemTotNghiep("BangDiemTotNghiepTinChiChuaTN", dtssv, "BangDiemTotNghiepTinChiChuaTN_Sub1", dtNuaDau.DefaultView, "BangDiemTotNghiepTinChiChuaTN_Sub2", dtNuaSau.DefaultView, "BangDiemTotNghiepTinChiChuaTN_Sub3", dv_tot_nghiep, loai_bao_cao, "", "", "", Me.chkPrint.Checked, 1)
                        Else
                            ' This overload takes the main body and one sub-report.
                            ' chkPrint.Checked is passed to every print call, and the message
                            ' after the loop treats a checked box as sending the output to the
                            ' printer.
                            print.ShowDialog("BangDiemTotNghiepTinChiChuaTN", dtssv, "BangDiemTotNghiepTinChiChuaTN_Sub", dv_tot_nghiep, "", Nothing, "ReportSub", "", loai_bao_cao, "", "", "", Me.chkPrint.Checked, 1, "")
                        End If

                    Else

                        ' Here the filter replaces any earlier one rather than appending to it,
                        ' because this branch sets no split filter.
                        If diemSinhVienBC.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                            dtssv.RowFilter = " Khong_tinh_TBCHT=0"
                        End If

                        If Don_vi_su_dung.ToUpper = "DHTDTTBN" Then
                            ' One unit attaches the certificate list as a sub-report. Every other
                            ' unit prints the main body alone through the shorter overload.
                            print.ShowDialog("BangDiemTotNghiepTinChiChuaTN", dtssv, "BangDiemTotNghiepTinChiChuaTN_Sub", dtChungChi, "", Nothing, "ReportSub", "", loai_bao_cao, "", "", "", Me.chkPrint.Checked, 1, "")
                        Else
                            print.ShowDialog("BangDiemTotNghiepTinChiChuaTN", dtssv, loai_bao_cao, "", "", "", Me.chkPrint.Checked)

                        End If

                    End If

                End If
            Next
            ' Reached only when the grid has rows but none of them is ticked.
            If So_sv_thuc_in = 0 Then
                Thongbao("Bạn phải chọn sinh viên để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' The success message appears only when chkPrint is ticked. Otherwise the method ends
            ' quietly once the report windows have closed.
            If Me.chkPrint.Checked = True Then
                Thongbao("Đã in thành công " & So_sv_thuc_in.ToString & " bảng điểm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sets Chon to the checkbox's state on every row the view currently exposes, so under a
    ''' RowFilter the hidden rows stay unchanged, and then reassigns the same view as DataSource. An
    ''' empty view returns early, and an unset DataSource raises on dv.Count, which the Catch
    ''' reports.
    ''' </summary>
    Private Sub chkCheckInBang_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckInBang.CheckedChanged
        Try
            Dim dv As DataView = Me.grdViewTotNghiepInBang.DataSource
            If dv.Count = 0 Then
                Exit Sub
            End If
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = Me.chkCheckInBang.Checked
            Next
            grdViewTotNghiepInBang.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same tick-all logic for the return-of-papers grid, driven by chkTraGiayTo.
    ''' </summary>
    Private Sub chkTraGiayTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTraGiayTo.CheckedChanged
        Try
            Dim dv As DataView = Me.grdViewTraGiayTo.DataSource
            If dv.Count = 0 Then
                Exit Sub
            End If
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = Me.chkTraGiayTo.Checked
            Next
            grdViewTraGiayTo.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


End Class
