' Prints graduation transcripts, graduation and completion certificates for students picked in the
' form's grids, and previews or designs the diploma layout for one grid row. The transcript
' handlers walk the ticked rows of grdViewTotNghiepCapPhat, load each student's scores through
' TBC.DiemSinhVien, and use RowFilter to split them into an ordinary-subject view and a
' graduation-subject view, depending on the regulation flags in QuyChe and the unit name in
' Don_vi_su_dung. Every student gets a new frmReportView. gNganh_xet_tot_nghiep decides which
' HeKhoa control supplies ID_he and which score loader runs. chkPrint and chkExportPDF decide
' whether output is printed and whether a PDF path is built. The certificate handlers copy each
' chosen row into a one-row table, so that each report sees only that student.
Imports C1.Win.C1FlexGrid

Imports TD = System.Data
Imports TEN = GarviLin.Entity
Imports TBL = GarviLin.BLL
Imports TBC = GarviLin.MarkCore.Business
Imports C1.Win.C1Chart
Imports GarviLin.MarkCore
Imports GarviLin.Machine
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one transcript per ticked student with the NienChe2 layouts. It returns silently when
    ''' the grid has no data source, and it does nothing when the view has no rows.
    ''' </summary>
    Private Sub cmdPrintBangDiemToanKhoa2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemToanKhoa2.Click
        Try
            If grdViewTotNghiepCapPhat.DataSource Is Nothing Then Exit Sub
            Dim vProfileTotNghiep As DataView = DirectCast(grdViewTotNghiepCapPhat.DataSource, DataView)
            Dim Dem As Integer = 0
            Dim pdfFile As String = ""
            Dim FolderPath As String = ""
            Dim pID_he As Integer
            ' A value of 1 pairs HeKhoaKhoaLop1 with Load_BangDiemSinhVienTotNghiep below, and any
            ' other value pairs HeKhoaKhoaNganh21 with the Nganh2 loader. The test is repeated at
            ' the load, so both places must change together.
            If (gNganh_xet_tot_nghiep = 1) Then
                pID_he = HeKhoaKhoaLop1.ID_he
            Else
                pID_he = HeKhoaKhoaNganh21.ID_he
            End If
            If vProfileTotNghiep.Count > 0 Then
                cmbNam_hoc.Focus()
                If chkExportPDF.Checked = True Then
                    ' Cancelling the folder dialog ends the handler before any row is read, so
                    ' nothing prints and no count message appears.
                    If FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                    FolderPath = FolderBrowserDialog1.SelectedPath
                End If
                For i As Integer = 0 To vProfileTotNghiep.Count - 1
                    ' A row is skipped when its Chon text is empty (for example DBNull) or
                    ' converts to False. OrElse keeps CBool from running on empty text. Text that
                    ' is not boolean throws, which jumps to the Catch and stops the remaining
                    ' students.
                    If vProfileTotNghiep(i)("Chon").ToString = "" OrElse Not CBool(vProfileTotNghiep(i)("Chon")) Then Continue For

                    ' A fresh DiemSinhVien is built for each student, keyed by ID_he, ID_sv and
                    ' ID_dt. Its QuyChe flags steer every branch below.
                    Dim vDiemSinhVien As New TBC.DiemSinhVien(pID_he, vProfileTotNghiep(i)("ID_sv").ToString, vProfileTotNghiep(i)("ID_dt").ToString)

                    Dim vFrmReportView As New frmReportView()

                    Dim Ten_khoa_nganh_chuyen_vien As String = ""

                    ' The field converts implicitly to String, so a DBNull Ma_sv throws here and
                    ' ends the run through the Catch.
                    Dim Ma_sv As String = vProfileTotNghiep(i)("Ma_sv")
                    If chkExportPDF.Checked = True Then
                        ' The file name is Ho_ten, an underscore, then Ma_sv. For example, folder
                        ' C:\Out, name ABC and code 1001 give C:\Out\ABC_1001.pdf. When export is
                        ' off, pdfFile stays "".
                        pdfFile = FolderPath & "\" & vProfileTotNghiep(i)("Ho_ten").ToString & "_" & vProfileTotNghiep(i)("Ma_sv").ToString & ".pdf"
                    End If

                    ' Dem counts students reached, not reports finished. The total is shown only
                    ' after the loop completes, because an exception skips the summary.
                    Dem += 1

                    Dim vViewBangDiemSinhVien As DataView
                    If (gNganh_xet_tot_nghiep = 1) Then
                        vViewBangDiemSinhVien = vDiemSinhVien.Load_BangDiemSinhVienTotNghiep()
                    Else
                        vViewBangDiemSinhVien = vDiemSinhVien.Load_BangDiemSinhVienTotNghiepNganh2()
                    End If
                    ' Mid is 1-based, so this tests the third character of Ma_sv: "AB7..." gets
                    ' the address-training heading. A code shorter than three characters makes Mid
                    ' return "", which selects the plain heading.
                    If Mid(Ma_sv, 3, 1) = "7" Then
                        Ten_khoa_nganh_chuyen_vien = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY - ĐÀO TẠO THEO ĐỊA CHỈ"
                    Else
                        Ten_khoa_nganh_chuyen_vien = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY"
                    End If
                    ' The split layout is chosen by the regulation flag or by any of the five unit
                    ' names, compared in upper case. Or evaluates every operand, so Don_vi_su_dung
                    ' is dereferenced even when the flag is 1.
                    If vDiemSinhVien.QuyChe.Tach_mon_tot_nghiep_rieng = 1 Or Don_vi_su_dung.ToUpper = "GARNENIA" Or Don_vi_su_dung.ToUpper = "GARLETRA" Or Don_vi_su_dung.ToUpper = "BRIDELIN" Or Don_vi_su_dung.ToUpper = "ZENLEREL" Or Don_vi_su_dung.ToUpper = "RALVILIO" Then
                        ' Copy gives the sub-report its own table, so its filter and the STT
                        ' writes below never touch the main view's rows. The two filters then
                        ' divide the subjects: graduation, graduation-condition and thesis
                        ' subjects go to the sub-report, and all others go to the main table.
                        Dim vMonTotNghiep As DataView = vViewBangDiemSinhVien.Table.Copy.DefaultView
                        vMonTotNghiep.RowFilter = "Mon_tot_nghiep=1 OR Mon_dk_tn=1 OR Mon_khoa_luan=1"
                        vViewBangDiemSinhVien.RowFilter = "Mon_tot_nghiep=0 AND Mon_dk_tn=0 AND Mon_khoa_luan=0"
                        ' MITEZO is compared without ToUpper, so it matches only the stored
                        ' value exactly.
                        If Don_vi_su_dung = "MITEZO" Or vDiemSinhVien.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                            ' Appending to the filter set on the line above keeps the subject-type
                            ' split and also drops rows counted outside the average.
                            vViewBangDiemSinhVien.RowFilter = vViewBangDiemSinhVien.RowFilter & " AND Khong_tinh_TBCHT=0"
                        End If
                        If Don_vi_su_dung.ToUpper <> "SELSANOR" Then
                            ' Every unit except SELSANOR drops rows whose Ghi_chu_hp is 'HU' from
                            ' the main table. The sub-report copy still keeps them.
                            vViewBangDiemSinhVien.RowFilter = vViewBangDiemSinhVien.RowFilter & " AND Ghi_chu_hp<>'HU'"
                        End If
                        ' RALVILIO prints through three sub-reports: the main rows split into two
                        ' halves, plus the graduation subjects.
                        If Don_vi_su_dung.ToUpper = "RALVILIO" Then
                            Dim tableNuaDau, tableNuaSau As New DataTable
                            ' Clone gives schema-only tables, replacing the New instances declared
                            ' above. Their default views are what TachBangDiem receives along with
                            ' the filtered main view.
                            tableNuaDau = vViewBangDiemSinhVien.Table.Clone
                            tableNuaSau = vViewBangDiemSinhVien.Table.Clone
                            vDiemSinhVien.TachBangDiem(vViewBangDiemSinhVien, tableNuaDau.DefaultView, tableNuaSau.DefaultView)
                            ' Only the two subject flags are filtered on the halves. The
                            ' Khong_tinh_TBCHT and Ghi_chu_hp conditions of the main view are not
                            ' repeated here.
                            tableNuaDau.DefaultView.RowFilter = "Mon_tot_nghiep=0 AND Mon_khoa_luan=0"
                            tableNuaSau.DefaultView.RowFilter = "Mon_tot_nghiep=0 AND Mon_khoa_luan=0"
                            ' For RALVILIO, the sub-report keeps only graduation and thesis
                            ' subjects whose Khong_tinh_TBCHT is 0. Mon_dk_tn rows drop out.
                            vMonTotNghiep.RowFilter = "(Mon_tot_nghiep=1 OR Mon_khoa_luan=1) AND Khong_tinh_TBCHT=0"
                            ' STT is set to 1..n in view order over the rows visible under the
                            ' narrowed filter. The writes go into the copied table only.
                            For j As Integer = 0 To vMonTotNghiep.Count - 1
                                vMonTotNghiep(j)("STT") = j + 1
                            Next
                            vFrmReportView.InBangDiemTotNghiep("BangDiemTotNghiepNienChe2", vViewBangDiemSinhVien, "BangDiemTotNghiepNienChe2_Sub1", tableNuaDau.DefaultView, "BangDiemTotNghiepNienChe2_Sub2", tableNuaSau.DefaultView, "BangDiemTotNghiepNienChe2_Sub3", vMonTotNghiep, Ten_khoa_nganh_chuyen_vien, "", "", "", chkPrint.Checked, 1)
                        Else
                            ' XuLyCotSTT runs after every filter is final, so it sees exactly the
                            ' rows the main report will print.
                            XuLyCotSTT(vViewBangDiemSinhVien)
                            ' Outside RALVILIO, this handler does not renumber the sub-report
                            ' view, so its STT values are whatever the loaded table holds.
                            vFrmReportView.ShowDialog("BangDiemTotNghiepNienChe2", vViewBangDiemSinhVien, "BangDiemTotNghiepNienChe2_Sub", vMonTotNghiep, "", Nothing, "ReportSub", "", Ten_khoa_nganh_chuyen_vien, "", "", "", chkPrint.Checked, 1, pdfFile)

                        End If
                    Else
                        ' In the single-report path, the regulation flag sets the filter outright
                        ' rather than appending. Any previous filter on the view is replaced.
                        If vDiemSinhVien.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                            vViewBangDiemSinhVien.RowFilter = " Khong_tinh_TBCHT=0"
                        End If
                        If (Don_vi_su_dung.ToUpper <> "SELSANOR") Then
                            ' An unset RowFilter reads as "". Checking it keeps the expression
                            ' from starting with " AND", which the filter parser would reject.
                            If vViewBangDiemSinhVien.RowFilter <> "" Then
                                vViewBangDiemSinhVien.RowFilter = vViewBangDiemSinhVien.RowFilter & " AND Ghi_chu_hp<>'HU'"
                            Else
                                vViewBangDiemSinhVien.RowFilter = " Ghi_chu_hp<>'HU'"
                            End If
                        End If
                        XuLyCotSTT(vViewBangDiemSinhVien)
                        ' This overload takes no sub-report and no pdfFile argument.
                        vFrmReportView.ShowDialog("BangDiemTotNghiepNienChe2", vViewBangDiemSinhVien, Ten_khoa_nganh_chuyen_vien, "", "", "", chkPrint.Checked)

                    End If

                Next
                ' Dem = 0 means no row was ticked. Otherwise the success count is shown only when
                ' chkPrint is ticked.
                If Dem = 0 Then
                    mdlMsg.Thongbao("Bạn phải chọn sinh viên để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ElseIf chkPrint.Checked = True Then
                    mdlMsg.Thongbao("Đã in thành công " & Dem.ToString & " bảng điểm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            ' Any failure, whether in loading, filtering or reporting, ends the whole loop.
            ' Students already handled keep their output, and the rest are skipped.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as cmdPrintBangDiemToanKhoa2_Click, but with the NienCheMau2 layouts. ZENNONIX
    ''' also takes the split branch. RALVILIO, BRIDELIN and ZENNONIX print through the
    ''' three-sub-report form.
    ''' </summary>
    Private Sub cmdPrintBangDiemToanKhoaMau2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemToanKhoaMau2.Click
        Try
            If grdViewTotNghiepCapPhat.DataSource Is Nothing Then Exit Sub
            Dim vProfileTotNghiep As DataView = DirectCast(grdViewTotNghiepCapPhat.DataSource, DataView)
            Dim Dem As Integer = 0
            Dim pdfFile As String = ""
            Dim FolderPath As String = ""
            Dim pID_he As Integer
            If (gNganh_xet_tot_nghiep = 1) Then
                pID_he = HeKhoaKhoaLop1.ID_he
            Else
                pID_he = HeKhoaKhoaNganh21.ID_he
            End If
            If vProfileTotNghiep.Count > 0 Then
                cmbNam_hoc.Focus()
                If chkExportPDF.Checked = True Then
                    If FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                    FolderPath = FolderBrowserDialog1.SelectedPath
                End If
                For i As Integer = 0 To vProfileTotNghiep.Count - 1
                    If vProfileTotNghiep(i)("Chon").ToString = "" OrElse Not CBool(vProfileTotNghiep(i)("Chon")) Then Continue For

                    Dim vDiemSinhVien As New TBC.DiemSinhVien(pID_he, vProfileTotNghiep(i)("ID_sv").ToString, vProfileTotNghiep(i)("ID_dt").ToString)

                    Dim vFrmReportView As New frmReportView()

                    Dim Ten_khoa_nganh_chuyen_vien As String = ""

                    Dim Ma_sv As String = vProfileTotNghiep(i)("Ma_sv")
                    If chkExportPDF.Checked = True Then
                        pdfFile = FolderPath & "\" & vProfileTotNghiep(i)("Ho_ten").ToString & "_" & vProfileTotNghiep(i)("Ma_sv").ToString & ".pdf"
                    End If

                    Dem += 1
                    Dim vViewBangDiemSinhVien As DataView
                    If (gNganh_xet_tot_nghiep = 1) Then
                        vViewBangDiemSinhVien = vDiemSinhVien.Load_BangDiemSinhVienTotNghiep()
                    Else
                        vViewBangDiemSinhVien = vDiemSinhVien.Load_BangDiemSinhVienTotNghiepNganh2()
                    End If
                    If Mid(Ma_sv, 3, 1) = "7" Then
                        Ten_khoa_nganh_chuyen_vien = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY - ĐÀO TẠO THEO ĐỊA CHỈ"
                    Else
                        Ten_khoa_nganh_chuyen_vien = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY"
                    End If
                    ' The unit list matches the one in cmdPrintBangDiemToanKhoa2_Click, plus
                    ' ZENNONIX.
                    If vDiemSinhVien.QuyChe.Tach_mon_tot_nghiep_rieng = 1 Or Don_vi_su_dung.ToUpper = "GARNENIA" Or Don_vi_su_dung.ToUpper = "GARLETRA" Or Don_vi_su_dung.ToUpper = "RALVILIO" Or Don_vi_su_dung.ToUpper = "BRIDELIN" Or Don_vi_su_dung.ToUpper = "ZENLEREL" Or Don_vi_su_dung.ToUpper = "ZENNONIX" Then
                        Dim vMonTotNghiep As DataView = vViewBangDiemSinhVien.Table.Copy.DefaultView
                        vMonTotNghiep.RowFilter = "Mon_tot_nghiep=1 OR Mon_dk_tn=1 OR Mon_khoa_luan=1"
                        vViewBangDiemSinhVien.RowFilter = "Mon_tot_nghiep=0 AND Mon_dk_tn=0 AND Mon_khoa_luan=0"
                        If Don_vi_su_dung = "MITEZO" Or vDiemSinhVien.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                            vViewBangDiemSinhVien.RowFilter = vViewBangDiemSinhVien.RowFilter & " AND Khong_tinh_TBCHT=0"
                        End If
                        If Don_vi_su_dung.ToUpper <> "SELSANOR" Then
                            vViewBangDiemSinhVien.RowFilter = vViewBangDiemSinhVien.RowFilter & " AND Ghi_chu_hp<>'HU'"
                        End If
                        ' STT is numbered under this filter. The three units below narrow it and
                        ' number the rows again.
                        For j As Integer = 0 To vMonTotNghiep.Count - 1
                            vMonTotNghiep(j)("STT") = j + 1
                        Next
                        If Don_vi_su_dung.ToUpper = "RALVILIO" Or Don_vi_su_dung.ToUpper = "BRIDELIN" Or Don_vi_su_dung.ToUpper = "ZENNONIX" Then
                            Dim tableNuaDau, tableNuaSau As New DataTable
                            tableNuaDau = vViewBangDiemSinhVien.Table.Clone
                            tableNuaSau = vViewBangDiemSinhVien.Table.Clone
                            vDiemSinhVien.TachBangDiem(vViewBangDiemSinhVien, tableNuaDau.DefaultView, tableNuaSau.DefaultView)
                            ' The sub-report is narrowed to graduation and thesis subjects counted
                            ' in the average. The renumbering below overwrites the earlier 1..n
                            ' values for the rows that remain, while rows now hidden keep their
                            ' earlier numbers in the copied table.
                            vMonTotNghiep.RowFilter = "(Mon_tot_nghiep=1 OR Mon_khoa_luan=1) AND Khong_tinh_TBCHT=0"
                            For j As Integer = 0 To vMonTotNghiep.Count - 1
                                vMonTotNghiep(j)("STT") = j + 1
                            Next
                            ' Here the half filters are set after TachBangDiem and the
                            ' renumbering, but they affect only the two half tables, so the order
                            ' relative to vMonTotNghiep does not matter.
                            tableNuaDau.DefaultView.RowFilter = "Mon_tot_nghiep=0 AND Mon_khoa_luan=0"
                            tableNuaSau.DefaultView.RowFilter = "Mon_tot_nghiep=0 AND Mon_khoa_luan=0"
                            vFrmReportView.InBangDiemTotNghiep("BangDiemTotNghiepNienCheMau2", vViewBangDiemSinhVien, "BangDiemTotNghiepNienCheMau2_Sub1", tableNuaDau.DefaultView, "BangDiemTotNghiepNienCheMau2_Sub2", tableNuaSau.DefaultView, "BangDiemTotNghiepNienCheMau2_Sub3", vMonTotNghiep, Ten_khoa_nganh_chuyen_vien, "", "", "", chkPrint.Checked, 1)
                        Else
                            XuLyCotSTT(vViewBangDiemSinhVien)
                            ' Only this split call passes pdfFile. The three-sub-report call above
                            ' and the single-report call below take none.
                            vFrmReportView.ShowDialog("BangDiemTotNghiepNienCheMau2", vViewBangDiemSinhVien, "BangDiemTotNghiepNienCheMau2_Sub", vMonTotNghiep, "", Nothing, "ReportSub", "", Ten_khoa_nganh_chuyen_vien, "", "", "", chkPrint.Checked, 1, pdfFile)
                        End If
                    Else
                        If vDiemSinhVien.QuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = "1" Then
                            vViewBangDiemSinhVien.RowFilter = " Khong_tinh_TBCHT=0"
                        End If
                        If (Don_vi_su_dung.ToUpper <> "SELSANOR") Then
                            If vViewBangDiemSinhVien.RowFilter <> "" Then
                                vViewBangDiemSinhVien.RowFilter = vViewBangDiemSinhVien.RowFilter & " AND Ghi_chu_hp<>'HU'"
                            Else
                                vViewBangDiemSinhVien.RowFilter = " Ghi_chu_hp<>'HU'"
                            End If
                        End If
                        XuLyCotSTT(vViewBangDiemSinhVien)
                        vFrmReportView.ShowDialog("BangDiemTotNghiepNienCheMau2", vViewBangDiemSinhVien, Ten_khoa_nganh_chuyen_vien, "", "", "", chkPrint.Checked)

                    End If

                Next
                If Dem = 0 Then
                    mdlMsg.Thongbao("Bạn phải chọn sinh viên để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ElseIf chkPrint.Checked = True Then
                    mdlMsg.Thongbao("Đã in thành công " & Dem.ToString & " bảng điểm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints a graduation certificate for each student on the issuance tab, which is index 2 of
    ''' TabControl1. Any other tab shows a prompt and stops.
    ''' </summary>
    Private Sub cmdPrintGiayChungNhanTN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintGiayChungNhanTN.Click
        Try
            If TabControl1.SelectedIndex <> 2 Then
                mdlMsg.Thongbao("Bạn phải chọn đến Tab cấp phát văn bằng để in giấy tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            cmbNam_hoc.Focus()
            Dim businessbaocao As New TBL.Business.BaoCao
            Dim vResultDone As Boolean
            ' A grid without a data source gives Nothing here, so reading Count raises a null
            ' reference that reaches the Catch.
            Dim vViewSinhVenTotNghiep As DataView = DirectCast(grdViewTotNghiep.DataSource, DataView)
            If vViewSinhVenTotNghiep.Count > 0 Then
                cmbNam_hoc.Focus()
                vResultDone = False
                For i As Integer = 0 To vViewSinhVenTotNghiep.Count - 1
                    ' A row prints when it is ticked or when it holds the grid's current cell, so
                    ' the current row prints even if unticked. A ticked current row still prints
                    ' only once. Or evaluates both sides, so CurrentCell is read for every row.
                    If (vViewSinhVenTotNghiep(i)("Chon").ToString <> "" AndAlso CBool(vViewSinhVenTotNghiep(i)("Chon"))) Or grdViewTotNghiep.CurrentCell.RowIndex = i Then
                        vResultDone = True
                        Dim vDBCapPhat As New DataTable
                        Dim vCapBangTN As DataRow
                        ' Clone copies only the schema. The new row takes a copy of the values
                        ' through ItemArray, so the report gets a one-row table and the grid's
                        ' table is left unchanged.
                        vDBCapPhat = vViewSinhVenTotNghiep.Table.Clone
                        vCapBangTN = vDBCapPhat.NewRow
                        vCapBangTN.ItemArray = vViewSinhVenTotNghiep(i).Row.ItemArray
                        vDBCapPhat.Rows.Add(vCapBangTN)
                        Dim pFrmReportView As New frmReportView
                        ' Each chosen student opens its own report dialog in turn, so the next
                        ' student waits until the previous dialog closes.
                        pFrmReportView.ShowDialog("GiayChungNhanTotNghiep", vDBCapPhat.DefaultView, "", "", "", "", chkPrint.Checked)
                    End If
                Next
                ' The message appears only when no row was ticked and the current cell's row index
                ' matched no view position.
                If vResultDone = False Then
                    mdlMsg.Thongbao("Bạn chưa chọn sinh viên nào để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the Mau2 score confirmation for every ticked student, using the full loaded score view
    ''' with no RowFilter. There is no Try block, PDF path or count message in this handler, so an
    ''' exception is not turned into a Thongbao message.
    ''' </summary>
    Private Sub cmdPrintGiayChungNhanTNMau2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintGiayChungNhanTNMau2.Click
        If grdViewTotNghiepCapPhat.DataSource Is Nothing Then Exit Sub
        Dim vProfileTotNghiep As DataView = DirectCast(grdViewTotNghiepCapPhat.DataSource, DataView)
        Dim pID_he As Integer
        If (gNganh_xet_tot_nghiep = 1) Then
            pID_he = HeKhoaKhoaLop1.ID_he
        Else
            pID_he = HeKhoaKhoaNganh21.ID_he
        End If
        If vProfileTotNghiep.Count > 0 Then
            cmbNam_hoc.Focus()
            For i As Integer = 0 To vProfileTotNghiep.Count - 1
                ' Rows are selected by the same Chon rule as the transcript handlers, and the
                ' current cell plays no part here.
                If vProfileTotNghiep(i)("Chon").ToString = "" OrElse Not CBool(vProfileTotNghiep(i)("Chon")) Then Continue For
                Dim vDiemSinhVien As New TBC.DiemSinhVien(pID_he, vProfileTotNghiep(i)("ID_sv").ToString, vProfileTotNghiep(i)("ID_dt").ToString)
                Dim vViewBangDiemSinhVien As DataView
                If (gNganh_xet_tot_nghiep = 1) Then
                    vViewBangDiemSinhVien = vDiemSinhVien.Load_BangDiemSinhVienTotNghiep()
                Else
                    vViewBangDiemSinhVien = vDiemSinhVien.Load_BangDiemSinhVienTotNghiepNganh2()
                End If
                Dim vFrmReportView As New frmReportView()
                Dim Ten_khoa_nganh_chuyen_vien As String = ""
                Dim Ma_sv As String = vProfileTotNghiep(i)("Ma_sv")
                ' The heading rule matches the transcript handlers: a "7" in the third character
                ' of Ma_sv picks the address-training text.
                If Mid(Ma_sv, 3, 1) = "7" Then
                    Ten_khoa_nganh_chuyen_vien = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY - ĐÀO TẠO THEO ĐỊA CHỈ"
                Else
                    Ten_khoa_nganh_chuyen_vien = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY"
                End If
                vFrmReportView.ShowDialog("GiayXacNhanBangDiem10Mau2", vViewBangDiemSinhVien, Ten_khoa_nganh_chuyen_vien, "", "", "", chkPrint.Checked)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Prints a programme-completion certificate for students on the not-yet-eligible tab, which is
    ''' index 1. It uses the same one-row copy and current-row rule as
    ''' cmdPrintGiayChungNhanTN_Click, but reads grdViewChuaTotNghiep.
    ''' </summary>
    Private Sub cmdPrintGiayChungNhanCTDT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintGiayChungNhanCTDT.Click
        Try
            If TabControl1.SelectedIndex <> 1 Then
                mdlMsg.Thongbao("Bạn phải chọn đến Tab chưa đủ điều kiện tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            cmbNam_hoc.Focus()
            Dim businessbaocao As New TBL.Business.BaoCao
            Dim vResultDone As Boolean
            Dim vViewSinhvienchuaTotnghiep As DataView = DirectCast(grdViewChuaTotNghiep.DataSource, DataView)
            If vViewSinhvienchuaTotnghiep.Count > 0 Then
                cmbNam_hoc.Focus()
                vResultDone = False
                For i As Integer = 0 To vViewSinhvienchuaTotnghiep.Count - 1
                    ' Each row that is ticked, or that holds the current cell, produces one
                    ' dialog. An unticked grid still prints the current row.
                    If (vViewSinhvienchuaTotnghiep(i)("Chon").ToString <> "" AndAlso CBool(vViewSinhvienchuaTotnghiep(i)("Chon"))) Or grdViewChuaTotNghiep.CurrentCell.RowIndex = i Then
                        vResultDone = True
                        Dim vDBChuaTotNghiep As New DataTable
                        Dim vDBTN As DataRow
                        vDBChuaTotNghiep = vViewSinhvienchuaTotnghiep.Table.Clone
                        vDBTN = vDBChuaTotNghiep.NewRow
                        vDBTN.ItemArray = vViewSinhvienchuaTotnghiep(i).Row.ItemArray
                        vDBChuaTotNghiep.Rows.Add(vDBTN)
                        Dim pFrmReportView As New frmReportView
                        pFrmReportView.ShowDialog("GiayChungNhanHoanThanhChuongTrinhDaoTao", vDBChuaTotNghiep.DefaultView, "", "", "", "", chkPrint.Checked)
                    End If
                Next
                If vResultDone = False Then
                    mdlMsg.Thongbao("Bạn chưa chọn sinh viên nào để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtTu_so_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTu_so.TextChanged
        Try
            ' Empty or non-numeric text leaves txtDen_so unchanged, so the end number can be out
            ' of step until the start number is valid again.
            If txtTu_so.Text <> "" AndAlso IsNumeric(txtTu_so.Text) Then
                If grdViewTotNghiepCapPhat.DataSource IsNot Nothing Then

                    ' DataSource is typed Object, so Count is late-bound, and + with a string
                    ' converts the text to a number. For example, 25 rows and "1001" give "1025".
                    ' Count covers every row in the view, ticked or not. IsNumeric above keeps the
                    ' conversion from throwing.
                    txtDen_so.Text = grdViewTotNghiepCapPhat.DataSource.Count + txtTu_so.Text - 1
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the report designer on the BangTotNghiep layout, fed with the print data that
    ''' TaoDuLieuInBang builds from the current row's table and row.
    ''' </summary>
    Private Sub btThietKeBang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim FrmReportDesigner As New frmReportDesigner
            Dim vProfile As DataView = DirectCast(grdViewTotNghiepInBang.DataSource, DataView)
            ' The grid's row index is used directly as a position in the view, so grid rows must
            ' line up one-to-one with view rows. A grid with no current cell throws and reaches
            ' the Catch.
            If grdViewTotNghiepInBang.CurrentCell.RowIndex >= 0 Then
                Dim ProfileRow As TD.DataRow = vProfile(grdViewTotNghiepInBang.CurrentCell.RowIndex).Row
                FrmReportDesigner.ShowDialog("BangTotNghiep", TaoDuLieuInBang(vProfile.Table, ProfileRow), "", "", "", "", "")
            Else
                mdlMsg.Thongbao("Không có bản ghi nào được chọn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Previews the diploma for the current row of grdViewTotNghiepInBang, with the layout chosen
    ''' by cmbMauPhoi.
    ''' </summary>
    Private Sub btXemMauBang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btXemMauBang.Click
        Try
            Dim pFrmReportView As New frmReportView
            Dim vProfile As DataView = DirectCast(grdViewTotNghiepInBang.DataSource, DataView)

            Dim TenBang As String = "BangTotNghiep"
            ' Index 1 picks Mau2 and 2 picks Mau3. Any other index, including -1 when nothing is
            ' selected, keeps the default BangTotNghiep.
            If cmbMauPhoi.SelectedIndex = 1 Then
                TenBang = "BangTotNghiepMau2"
            ElseIf cmbMauPhoi.SelectedIndex = 2 Then
                TenBang = "BangTotNghiepMau3"
            End If
            If grdViewTotNghiepInBang.CurrentCell.RowIndex >= 0 Then
                Dim vprofilerow As TD.DataRow = vProfile(grdViewTotNghiepInBang.CurrentCell.RowIndex).Row
                ' The last argument is False regardless of chkPrint, so this handler only previews
                ' and never prints directly.
                pFrmReportView.ShowDialog(TenBang, TaoDuLieuInBang(vProfile.Table, vprofilerow), "", "", "", "", False)
            Else
                mdlMsg.Thongbao("Không có bản ghi nào được chọn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
