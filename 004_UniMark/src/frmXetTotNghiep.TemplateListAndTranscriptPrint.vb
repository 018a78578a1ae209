' Prints reports from the graduation-review form: five graduation-list templates, a yearly
' summary, a list of students not yet eligible, and per-student graduation transcripts. The list
' handlers read the DataView bound to a grid, build a title and subtitle from the round,
' school-year and decision controls, and pass them with the unit heading from HeKhoaKhoaLop1 to
' frmReportView. Template 2 first appends ranking count and percentage columns to the bound table.
' The transcript handler loops over the rows ticked in the Chon column and loads each student's
' scores. It picks row filters and a report layout from the regulation flags and the
' Don_vi_su_dung code. Every handler catches any exception and shows its message through Thongbao.
#Region "Imports"
Imports GarviLin.BLL
Imports GarviLin.Entity
Imports GarviLin.MarkCore
Imports System.Data
#End Region
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region


#Region "Phần in danh sách xét tốt nghiệp"
    ''' <summary>
    ''' Counts graduates per ranking code on a copy of the grid's table, then stores the counts and
    ''' percentages in extra columns before opening the DanhSachTotNghiepMau2 report.
    ''' </summary>
    Private Sub cmdPrintDSTN_Mau2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDSTN_Mau2.Click
        Try
            ' The grid's DataSource is assumed to be a DataView; if it is Nothing, dv.Count throws
            ' and the Catch shows the error message.
            Dim dv As DataView = grdViewTotNghiepInBang.DataSource
            If dv.Count > 0 Then
                Dim clsReport As frmReportView

                ' The round number is the combo's zero-based SelectedIndex plus one, so index 1
                ' prints "ĐỢT 2".
                Dim tieu_de As String = "DANH SÁCH SINH VIÊN TỐT NGHIỆP ĐỢT " & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                ' Day and month are printed without zero padding, so a decision dated on the 5th
                ' of March reads "ngày 5 tháng 3".
                Dim phu_de As String = "(Kèm theo quyết định số " & txtSo_quyet_dinh.Text & " ngày " & dtpNgay_quyet_dinh.Value.Day.ToString & " tháng " & dtpNgay_quyet_dinh.Value.Month.ToString & " năm " & dtpNgay_quyet_dinh.Value.Year.ToString & ")"
                Dim Don_vi As String = HeKhoaKhoaLop1.Tieu_de


                clsReport = New frmReportView

                Dim So_hv_xs As Integer = 0
                Dim So_hv_gioi As Integer = 0
                Dim So_hv_kha As Integer = 0
                Dim So_hv_TBK As Integer = 0
                Dim So_hv_TB As Integer = 0

                Dim Pt_hv_xs As Double = 0
                Dim Pt_hv_gioi As Double = 0
                Dim Pt_hv_kha As Double = 0
                Dim Pt_hv_TBK As Double = 0
                Dim Pt_hv_TB As Double = 0

                If dv.Count > 0 Then
                    ' Counting runs on a copy so that changing RowFilter does not disturb the
                    ' grid's own view. Table.Copy copies every row of the table, not only the rows
                    ' visible through dv, so the percentages are taken over the whole table.
                    Dim dt As DataTable = dv.Table.Copy
                    dt.DefaultView.RowFilter = "Ma_xep_loai='XS'"
                    If dt.DefaultView.Count > 0 Then
                        So_hv_xs = dt.DefaultView.Count
                        ' "/" on two Integers yields a Double in VB, so 6 'XS' rows out of 40 give
                        ' 15.0 rather than 0.
                        Pt_hv_xs = (dt.DefaultView.Count / dt.Rows.Count) * 100
                    End If
                    dt.DefaultView.RowFilter = "Ma_xep_loai='GI' "
                    If dt.DefaultView.Count > 0 Then
                        So_hv_gioi = dt.DefaultView.Count
                        Pt_hv_gioi = (dt.DefaultView.Count / dt.Rows.Count) * 100
                    End If

                    dt.DefaultView.RowFilter = "Ma_xep_loai='K'"
                    If dt.DefaultView.Count > 0 Then
                        So_hv_kha = dt.DefaultView.Count
                        Pt_hv_kha = (dt.DefaultView.Count / dt.Rows.Count) * 100
                    End If
                    dt.DefaultView.RowFilter = "Ma_xep_loai='TBK'"
                    If dt.DefaultView.Count > 0 Then
                        So_hv_TBK = dt.DefaultView.Count
                        Pt_hv_TBK = (dt.DefaultView.Count / dt.Rows.Count) * 100
                    End If
                    dt.DefaultView.RowFilter = "Ma_xep_loai='TB'"
                    If dt.DefaultView.Count > 0 Then
                        So_hv_TB = dt.DefaultView.Count
                        Pt_hv_TB = (dt.DefaultView.Count / dt.Rows.Count) * 100
                    End If
                End If
                ' Under these three regulations the TBK count is left out of the stored values,
                ' while the other branch stores it in Trung_binh_kha and PTTBK.
                If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                    ' The columns are added without a type, so they are String columns holding the
                    ' numbers as text. Because of this guard, the values are written only when the
                    ' columns are first added; later clicks on the same table print the values
                    ' stored then.
                    If Not dv.Table.Columns.Contains("Xuat_sac") Then
                        dv.Table.Columns.Add("Xuat_sac")
                        dv.Table.Columns.Add("PTXs")
                        dv.Table.Columns.Add("Gioi")
                        dv.Table.Columns.Add("PTGioi")
                        dv.Table.Columns.Add("Kha")
                        dv.Table.Columns.Add("PTKha")
                        dv.Table.Columns.Add("PTTBK")

                        dv.Table.Columns.Add("Trung_binh")
                        dv.Table.Columns.Add("PTTB")
                        ' The statistics go into the last row of the view only, so the report is
                        ' expected to read them from that one row.
                        dv.Item(dv.Count - 1)("Xuat_sac") = So_hv_xs
                        ' Percentages are rounded to two places; 1 of 3 rows gives 33.333… and is
                        ' stored as 33.33.
                        dv.Item(dv.Count - 1)("PTXs") = Math.Round(Pt_hv_xs, 2)
                        dv.Item(dv.Count - 1)("Gioi") = So_hv_gioi
                        dv.Item(dv.Count - 1)("PTGioi") = Math.Round(Pt_hv_gioi, 2)
                        dv.Item(dv.Count - 1)("Kha") = So_hv_kha
                        dv.Item(dv.Count - 1)("PTKha") = Math.Round(Pt_hv_kha, 2)
                        dv.Item(dv.Count - 1)("Trung_binh") = So_hv_TB
                        dv.Item(dv.Count - 1)("PTTB") = Math.Round(Pt_hv_TB, 2)
                    End If
                Else
                    If Not dv.Table.Columns.Contains("Xuat_sac") Then
                        dv.Table.Columns.Add("Xuat_sac")
                        dv.Table.Columns.Add("PTXs")
                        dv.Table.Columns.Add("Gioi")
                        dv.Table.Columns.Add("PTGioi")
                        dv.Table.Columns.Add("Kha")
                        dv.Table.Columns.Add("PTKha")
                        dv.Table.Columns.Add("Trung_binh_kha")
                        dv.Table.Columns.Add("PTTBK")

                        dv.Table.Columns.Add("Trung_binh")
                        dv.Table.Columns.Add("PTTB")
                        dv.Item(dv.Count - 1)("Xuat_sac") = So_hv_xs
                        dv.Item(dv.Count - 1)("PTXs") = Math.Round(Pt_hv_xs, 2)
                        dv.Item(dv.Count - 1)("Gioi") = So_hv_gioi
                        dv.Item(dv.Count - 1)("PTGioi") = Math.Round(Pt_hv_gioi, 2)
                        dv.Item(dv.Count - 1)("Kha") = So_hv_kha
                        dv.Item(dv.Count - 1)("PTKha") = Math.Round(Pt_hv_kha, 2)
                        dv.Item(dv.Count - 1)("Trung_binh_kha") = So_hv_TBK
                        dv.Item(dv.Count - 1)("PTTBK") = Math.Round(Pt_hv_TBK, 2)
                        dv.Item(dv.Count - 1)("Trung_binh") = So_hv_TB
                        dv.Item(dv.Count - 1)("PTTB") = Math.Round(Pt_hv_TB, 2)
                    End If
                End If

                ' The report receives the same view the grid shows, now including the added
                ' statistic columns.
                clsReport.ShowDialog("DanhSachTotNghiepMau2", dv, tieu_de, phu_de, Don_vi, "", False)
            Else
                Thongbao("Không có dữ liệu danh sách tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Templates 3 to 6 share the same title, subtitle and unit heading as template 2 and differ
    ''' only in the report name. They pass the grid's view unchanged, without the statistics
    ''' columns.
    ''' </summary>
    Private Sub cmdPrintDSTN_Mau3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDSTN_Mau3.Click
        Try
            Dim dv As DataView = grdViewTotNghiepInBang.DataSource
            If dv.Count > 0 Then
                Dim tieu_de As String = "DANH SÁCH SINH VIÊN TỐT NGHIỆP ĐỢT " & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                Dim phu_de As String = "(Kèm theo quyết định số " & txtSo_quyet_dinh.Text & " ngày " & dtpNgay_quyet_dinh.Value.Day.ToString & " tháng " & dtpNgay_quyet_dinh.Value.Month.ToString & " năm " & dtpNgay_quyet_dinh.Value.Year.ToString & ")"
                Dim Don_vi As String = HeKhoaKhoaLop1.Tieu_de
                Dim clsReport As New frmReportView
                clsReport.ShowDialog("DanhSachTotNghiepMau3", dv, tieu_de, phu_de, Don_vi, "", False)
            Else
                Thongbao("Không có dữ liệu danh sách tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as template 3, opening the DanhSachTotNghiepMau4 layout.
    ''' </summary>
    Private Sub cmdPrintDSTN_Mau4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDSTN_Mau4.Click
        Try
            Dim dv As DataView = grdViewTotNghiepInBang.DataSource
            If dv.Count > 0 Then
                Dim tieu_de As String = "DANH SÁCH SINH VIÊN TỐT NGHIỆP ĐỢT " & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                Dim phu_de As String = "(Kèm theo quyết định số " & txtSo_quyet_dinh.Text & " ngày " & dtpNgay_quyet_dinh.Value.Day.ToString & " tháng " & dtpNgay_quyet_dinh.Value.Month.ToString & " năm " & dtpNgay_quyet_dinh.Value.Year.ToString & ")"
                Dim Don_vi As String = HeKhoaKhoaLop1.Tieu_de
                Dim clsReport As New frmReportView
                clsReport.ShowDialog("DanhSachTotNghiepMau4", dv, tieu_de, phu_de, Don_vi, "", False)
            Else
                Thongbao("Không có dữ liệu danh sách tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as template 3, opening the DanhSachTotNghiepMau5 layout.
    ''' </summary>
    Private Sub cmdPrintDSTN_Mau5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDSTN_Mau5.Click
        Try
            Dim dv As DataView = grdViewTotNghiepInBang.DataSource
            If dv.Count > 0 Then
                Dim tieu_de As String = "DANH SÁCH SINH VIÊN TỐT NGHIỆP ĐỢT " & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                Dim phu_de As String = "(Kèm theo quyết định số " & txtSo_quyet_dinh.Text & " ngày " & dtpNgay_quyet_dinh.Value.Day.ToString & " tháng " & dtpNgay_quyet_dinh.Value.Month.ToString & " năm " & dtpNgay_quyet_dinh.Value.Year.ToString & ")"
                Dim Don_vi As String = HeKhoaKhoaLop1.Tieu_de
                Dim clsReport As New frmReportView
                clsReport.ShowDialog("DanhSachTotNghiepMau5", dv, tieu_de, phu_de, Don_vi, "", False)
            Else
                Thongbao("Không có dữ liệu danh sách tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as template 3, opening the DanhSachTotNghiepMau6 layout.
    ''' </summary>
    Private Sub cmdPrintDSTN_Mau6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintDSTN_Mau6.Click
        Try
            Dim dv As DataView = grdViewTotNghiepInBang.DataSource
            If dv.Count > 0 Then
                Dim tieu_de As String = "DANH SÁCH SINH VIÊN TỐT NGHIỆP ĐỢT " & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
                Dim phu_de As String = "(Kèm theo quyết định số " & txtSo_quyet_dinh.Text & " ngày " & dtpNgay_quyet_dinh.Value.Day.ToString & " tháng " & dtpNgay_quyet_dinh.Value.Month.ToString & " năm " & dtpNgay_quyet_dinh.Value.Year.ToString & ")"
                Dim Don_vi As String = HeKhoaKhoaLop1.Tieu_de
                Dim clsReport As New frmReportView
                clsReport.ShowDialog("DanhSachTotNghiepMau6", dv, tieu_de, phu_de, Don_vi, "", False)
            Else
                Thongbao("Không có dữ liệu danh sách tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the yearly graduation summary. Its data comes from clsDSXetTN for the selected school
    ''' year, not from a grid.
    ''' </summary>
    Private Sub cmdPrintDSTongHopTotNghiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDSTongHopTotNghiep.Click
        Try
            ' The fixed value 5 is passed to the loader together with the year text.
            Dim Diem_sv_tn As Double = 5
            Dim dv As DataView = clsDSXetTN.Load_DanhSachTotNghiep_TongHop(cmbNam_hoc.Text, Diem_sv_tn).DefaultView
            If dv.Count > 0 Then
                Dim tieu_de As String = "TỔNG HỢP KẾT QUẢ TỐT NGHIỆP"
                Dim phu_de As String = "NĂM HỌC " & cmbNam_hoc.Text
                Dim Don_vi As String = HeKhoaKhoaLop1.Tieu_de
                Dim clsReport As New frmReportView
                clsReport.ShowDialog("DanhSachTongHopTotNghiep", dv, tieu_de, phu_de, Don_vi, "", False)
            Else
                Thongbao("Không có dữ liệu danh sách tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the not-yet-eligible list from its own grid. Unlike the other lists, an empty view
    ''' prints nothing and shows no message.
    ''' </summary>
    Private Sub cmdPrintDSChuaTN_Mau25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDSChuaTN_Mau25.Click
        Try
            Dim dv As DataView = grdViewChuaTotNghiep.DataSource
            If dv.Count > 0 Then
                Dim tieu_de As String = "DANH SÁCH SINH VIÊN CHƯA ĐỦ ĐIỀU KIỆN TỐT NGHIỆP"
                ' The round is taken from the combo's text here, not from SelectedIndex + 1 as in
                ' the graduation lists.
                Dim phu_de As String = "Xét tốt nghiệp đợt " & cmbLan_thu.Text & " Năm học " & cmbNam_hoc.Text
                Dim Don_vi As String = HeKhoaKhoaLop1.Tieu_de
                Dim clsReport As New frmReportView
                clsReport.ShowDialog("DanhSachChuaTotNghiep", dv, tieu_de, phu_de, Don_vi, "", False)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints one graduation transcript per ticked student in the issuing grid, either on screen
    ''' and to the printer or also as PDF files, and then reports how many were produced.
    ''' </summary>
    Private Sub cmdPrintBangDiemToanKhoa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemToanKhoa.Click
        Try
            If grdViewTotNghiepCapPhat.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = grdViewTotNghiepCapPhat.DataSource
            Dim So_bang_diem_in As Integer = 0
            Dim Ten_file_PDF As String = ""
            Dim Duong_dan_pdf As String = ""
            Dim clsDiemSV As GarviLin.MarkCore.Business.DiemSinhVien
            Dim ID_he As Integer
            ' When gNganh_xet_tot_nghiep is 1, the system ID and the score loader come from the
            ' first major. Any other value uses HeKhoaKhoaNganh21 and the second-major loader.
            If gNganh_xet_tot_nghiep = 1 Then ID_he = HeKhoaKhoaLop1.ID_he Else ID_he = HeKhoaKhoaNganh21.ID_he
            If dv.Count > 0 Then
                cmbNam_hoc.Focus()
                If chkExportPDF.Checked Then
                    ' Cancelling the folder dialog abandons the whole run before any transcript is
                    ' printed.
                    If FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                    Duong_dan_pdf = FolderBrowserDialog1.SelectedPath
                End If
                For i As Integer = 0 To dv.Count - 1
                    ' An empty Chon value, such as DBNull, is skipped before the Boolean
                    ' conversion, which would otherwise throw.
                    If dv.Item(i)("Chon").ToString <> "" AndAlso CType(dv.Item(i)("Chon"), Boolean) = True Then
                        ' Each student gets a new score object built from the system ID, the
                        ' student ID and the program ID of that row.
                        clsDiemSV = New GarviLin.MarkCore.Business.DiemSinhVien(ID_he, CInt(dv.Item(i)("ID_sv").ToString), CInt(dv.Item(i)("ID_dt").ToString))
                        Dim frmRp As frmReportView = New frmReportView
                        Dim Ma_SV, Ten_bao_cao As String
                        Ten_bao_cao = ""
                        Ma_SV = CStr(dv.Item(i)("Ma_sv"))
                        If chkExportPDF.Checked Then
                            ' The file path is "<folder>\<Ho_ten>_<Ma_sv>.pdf". When PDF export is
                            ' off, Ten_file_PDF keeps its last value, which is "" unless a PDF was
                            ' set earlier in the run.
                            Ten_file_PDF = Duong_dan_pdf & "\" & dv.Item(i)("Ho_ten").ToString & "_" & dv.Item(i)("Ma_sv").ToString & ".pdf"
                        End If
                        ' The counter increases before the report opens, so it counts selected
                        ' students rather than reports that completed.
                        So_bang_diem_in += 1
                        Dim dt As DataView
                        If gNganh_xet_tot_nghiep = 1 Then
                            dt = clsDiemSV.Load_BangDiemSinhVienTotNghiep()
                        Else
                            dt = clsDiemSV.Load_BangDiemSinhVienTotNghiepNganh2()
                        End If

                        ' Mid is one-based, so this tests the third character of the student code;
                        ' for "1171234" the third character is "7" and the longer title is used.
                        ' Codes shorter than three characters yield "" and get the plain title.
                        If Mid(Ma_SV, 3, 1) = "7" Then
                            Ten_bao_cao = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY - ĐÀO TẠO THEO ĐỊA CHỈ"
                        Else
                            Ten_bao_cao = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY"
                        End If
                        ' In this branch the graduation subjects are printed separately: a
                        ' regulation flag or one of the listed unit codes splits the transcript
                        ' into a main part and a sub-report.
                        If clsDiemSV.QuyChe.Tach_mon_tot_nghiep_rieng = 1 _
                           Or Don_vi_su_dung.ToUpper = "CDDLHN" _
                           Or Don_vi_su_dung.ToUpper = "CDYTTH" _
                           Or Don_vi_su_dung.ToUpper = "DHCNDA" _
                           Or Don_vi_su_dung.ToUpper = "CDXDHCM" _
                           Or Don_vi_su_dung.ToUpper = "DHDAINAM" Then
                            ' dtTemp is a separate copy holding the graduation,
                            ' graduation-condition and thesis subjects for the sub-report. dt
                            ' keeps only rows where all three flags are 0.
                            Dim dtTemp As DataView = dt.Table.Copy.DefaultView
                            dtTemp.RowFilter = "Mon_tot_nghiep=1 OR Mon_dk_tn=1 OR Mon_khoa_luan=1"
                            dt.RowFilter = "Mon_tot_nghiep=0 AND Mon_dk_tn=0 AND Mon_khoa_luan=0"
                            If Don_vi_su_dung = "DHLDXH2" Or clsDiemSV.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                                ' Appended with AND, so the main part also drops subjects flagged
                                ' as not counted in the cumulative average.
                                dt.RowFilter &= " AND Khong_tinh_TBCHT=0"
                            End If
                            If Don_vi_su_dung.ToUpper <> "CDSPHT" Then
                                ' Rows whose Ghi_chu_hp is 'HU' are hidden for every unit code
                                ' except CDSPHT.
                                dt.RowFilter &= " AND Ghi_chu_hp<>'HU'"
                            End If
                            If Don_vi_su_dung.ToUpper = "DHDAINAM" Then
                                Dim dtNuaDau As DataTable = New DataTable
                                Dim dtNuaSau As DataTable = New DataTable
                                ' Clone gives empty tables with dt's columns. Their default views
                                ' are passed to TachBangDiem to receive the two halves of the main
                                ' transcript.
                                dtNuaDau = dt.Table.Clone
                                dtNuaSau = dt.Table.Clone
                                clsDiemSV.TachBangDiem(dt, dtNuaDau.DefaultView, dtNuaSau.DefaultView)
                                ' Each half is filtered again after the split, and dtTemp is
                                ' narrowed to graduation or thesis subjects that count in the
                                ' average. The graduation-condition flag is no longer part of this
                                ' filter.
                                dtNuaDau.DefaultView.RowFilter = "Mon_tot_nghiep=0 AND Mon_khoa_luan=0"
                                dtNuaSau.DefaultView.RowFilter = "Mon_tot_nghiep=0 AND Mon_khoa_luan=0"
                                dtTemp.RowFilter = "(Mon_tot_nghiep=1 OR Mon_khoa_luan=1) AND Khong_tinh_TBCHT=0"
                                ' This layout has three sub-reports: the two halves and the
                                ' graduation subjects. No PDF file name is passed in this call.
                                frmRp.InBangDiemTotNghiep("BangDiemTotNghiepNienChe", dt, "BangDiemTotNghiepNienChe_Sub1", dtNuaDau.DefaultView, "BangDiemTotNghiepNienChe_Sub2", dtNuaSau.DefaultView, "BangDiemTotNghiepNienChe_Sub3", dtTemp, Ten_bao_cao, "", "", "", chkPrint.Checked, 1)
                            Else
                                XuLyCotSTT(dt)
                                ' This call is the only one that passes Ten_file_PDF, so PDF
                                ' output applies only to this split layout.
                                frmRp.ShowDialog("BangDiemTotNghiepNienChe", dt, "BangDiemTotNghiepNienChe_Sub", dtTemp, "", Nothing, "ReportSub", "", Ten_bao_cao, "", "", "", chkPrint.Checked, 1, Ten_file_PDF)
                            End If
                        Else
                            If clsDiemSV.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                                ' This replaces any filter already on the view returned by the
                                ' loader instead of appending to it.
                                dt.RowFilter = " Khong_tinh_TBCHT=0"
                            End If
                            If Don_vi_su_dung.ToUpper <> "CDSPHT" Then
                                ' The check decides whether to append with AND or to start a new
                                ' filter. With the flag at "1" and a code other than CDSPHT, the
                                ' result is " Khong_tinh_TBCHT=0 AND Ghi_chu_hp<>'HU'".
                                If dt.RowFilter <> "" Then
                                    dt.RowFilter &= " AND Ghi_chu_hp<>'HU'"
                                Else
                                    dt.RowFilter = " Ghi_chu_hp<>'HU'"
                                End If
                            End If
                            XuLyCotSTT(dt)
                            ' The non-split layout prints the whole filtered transcript as one
                            ' report with no sub-report.
                            frmRp.ShowDialog("BangDiemTotNghiepNienChe", dt, Ten_bao_cao, "", "", "", chkPrint.Checked)
                        End If
                    End If
                Next
                ' If no row was ticked, the user is asked to select students. The success count is
                ' shown only when direct printing was chosen.
                If So_bang_diem_in = 0 Then
                    Thongbao("Bạn phải chọn sinh viên để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ElseIf chkPrint.Checked Then
                    Thongbao("Đã in thành công " & So_bang_diem_in.ToString & " bảng điểm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class
