' Builds one of two reports, chosen by radio buttons, and paints the form background as a vertical
' gradient. For rdM1, cmdPrint_Click loads a base table with one row per ID_phong_ban and a set of
' count tables from BaoCaoThongKe_BLL. It then widens the base table with new columns and copies
' each row's counts into them by filtering every count table's DefaultView on that row's
' ID_phong_ban. The names of some columns come from catalog tables read through DanhMuc_BLL, so
' the report's column set follows the catalog contents. The rdDanhSachVaTienLuong branch does the
' same per ID_can_bo with He_so_phu_cap values, then hands C1Report1 to frmReportView. Any
' exception is shown through Thongbao and is not raised further.
Imports GarviLin.BLL.Business
Public Class frmBaoCaoThongKe
    Dim loaded As Boolean = False

    ''' <summary>
    ''' Load does no work in its Try block. The handler only sends a failure to Thongbao, with the
    ''' same title and style that cmdPrint_Click uses.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The rectangle is sized from the form's outer Width and Height, and angle 90 runs the
        ' blend downward, so gBgColor1 is at the top and gBgColor2 at the bottom. A new brush is
        ' made on every Paint and disposed right after the fill.
        Dim br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only one branch runs: rdM1 is tested first, then rdDanhSachVaTienLuong. With neither
    ''' checked, nothing is loaded and no report is shown. All data is fetched again on each click.
    ''' An exception, such as a lookup table lacking a filtered column, ends the whole build at the
    ''' Catch below.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            ' dmBLL serves the catalog queries on hrHocHam, hrHocVi and hrLoaiPhuCap, which decide
            ' which extra columns are created.
            Dim dmBLL As New DanhMuc_BLL
            Dim Report_Name As String = ""
            Dim dt As DataTable
            Dim _FromDate As String = ""
            Dim _ToDate As String = ""
            Dim _refDate As String = ""


            Dim bctkBLL As New BaoCaoThongKe_BLL
            If rdM1.Checked Then
                Report_Name = "rptBM01_VC_BNV"
                ' dt is the base table and is widened in place. It must hold an ID_phong_ban
                ' column, because every lookup below is matched to its rows by that value.
                dt = bctkBLL.BaoCao_DanhSach_PhongBan_SoLuong_ChatLuong_CongChuc_Load_list()

                ' Each count table is read once per click and then queried many times through its
                ' DefaultView. The loop below therefore does in-memory lookups rather than one BLL
                ' call per row and per count.
                Dim dtGioiTinh As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_TheoGioiTinh_Load_list()
                Dim dtDang As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_TheoDangVien_Load_list()
                Dim dtDanToc As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_TheoDanToc_Load_list()
                Dim dtTonGiao As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_TheoTonGiao_Load_list()
                Dim dtDoTuoi As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_TheoDoTuoi_Load_list()
                Dim dtHocVi As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_HocVi_Load_list()
                Dim dtLinhVuc As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_LinhVuc_Load_list()
                Dim dtHocHam As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_HocHam_Load_list()
                Dim dtLLCT As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_LLCT_Load_list()
                Dim dtTinHoc As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_TinHoc_Load_list()
                Dim dtNgoaiNgu As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_NgoaiNgu_Load_list()
                Dim dtTiengDanToc As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_TiengDanToc_Load_list()
                Dim dtHangVienChuc As DataTable = bctkBLL.BaoCao_PhongBan_SoLuong_HangVienChuc_Load_list()

                ' Columns are added inside the row loop but guarded by Contains, so they are
                ' created on the first row and skipped after that. If dt has no rows, the loop
                ' never runs, no extra columns exist, and the report receives the bare base table.
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' A column added by name alone gets the String data type, so every count
                    ' copied into these new columns is stored as text.
                    If Not dt.Columns.Contains("So_luong_nu") Then dt.Columns.Add("So_luong_nu")
                    ' The Isnull(...,0)>0 condition drops zero counts. For ID_phong_ban 5 with
                    ' So_luong_nu 0, the filter "ID_phong_ban=5 and Isnull(So_luong_nu,0)>0"
                    ' matches nothing, so the cell stays DBNull and not 0. The next three count
                    ' columns follow the same rule.
                    dtGioiTinh.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban") & " and Isnull(So_luong_nu,0)>0"
                    ' Only the first row of the filtered view is used. A second row for the same
                    ' ID_phong_ban would be ignored.
                    If dtGioiTinh.DefaultView.Count > 0 Then dt.Rows(i)("So_luong_nu") = dtGioiTinh.DefaultView(0)("So_luong_nu")

                    If Not dt.Columns.Contains("So_luong_dang_vien") Then dt.Columns.Add("So_luong_dang_vien")
                    dtDang.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban") & " and Isnull(So_luong_dang_vien,0)>0"
                    If dtDang.DefaultView.Count > 0 Then dt.Rows(i)("So_luong_dang_vien") = dtDang.DefaultView(0)("So_luong_dang_vien")

                    If Not dt.Columns.Contains("So_luong_dan_toc_thieu_so") Then dt.Columns.Add("So_luong_dan_toc_thieu_so")
                    dtDanToc.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban") & " and Isnull(So_luong_dan_toc_thieu_so,0)>0"
                    If dtDanToc.DefaultView.Count > 0 Then dt.Rows(i)("So_luong_dan_toc_thieu_so") = dtDanToc.DefaultView(0)("So_luong_dan_toc_thieu_so")

                    If Not dt.Columns.Contains("So_luong_ton_giao") Then dt.Columns.Add("So_luong_ton_giao")
                    dtTonGiao.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban") & " and Isnull(So_luong_ton_giao,0)>0"
                    If dtTonGiao.DefaultView.Count > 0 Then dt.Rows(i)("So_luong_ton_giao") = dtTonGiao.DefaultView(0)("So_luong_ton_giao")


                    ' The grouped blocks from here on filter on ID_phong_ban alone, so a zero
                    ' count is copied through, unlike the four columns above.
                    If Not dt.Columns.Contains("Linh_vuc_giao_duc") Then dt.Columns.Add("Linh_vuc_giao_duc")
                    If Not dt.Columns.Contains("Linh_vuc_yte") Then dt.Columns.Add("Linh_vuc_yte")
                    If Not dt.Columns.Contains("Linh_vuc_khcn") Then dt.Columns.Add("Linh_vuc_khcn")
                    If Not dt.Columns.Contains("Linh_vuc_khxh") Then dt.Columns.Add("Linh_vuc_khxh")
                    If Not dt.Columns.Contains("Linh_vuc_vhttdl") Then dt.Columns.Add("Linh_vuc_vhttdl")
                    If Not dt.Columns.Contains("Linh_vuc_khac") Then dt.Columns.Add("Linh_vuc_khac")
                    dtLinhVuc.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban")
                    If dtLinhVuc.DefaultView.Count > 0 Then
                        ' IIf turns a DBNull source field into an empty string and copies any
                        ' other value unchanged. IIf evaluates both branches, but each branch only
                        ' reads the same field. When no lookup row matches at all, these cells
                        ' keep DBNull.
                        dt.Rows(i)("Linh_vuc_giao_duc") = IIf(dtLinhVuc.DefaultView(0)("Linh_vuc_giao_duc").ToString = "", "", dtLinhVuc.DefaultView(0)("Linh_vuc_giao_duc"))
                        dt.Rows(i)("Linh_vuc_yte") = IIf(dtLinhVuc.DefaultView(0)("Linh_vuc_yte").ToString = "", "", dtLinhVuc.DefaultView(0)("Linh_vuc_yte"))
                        dt.Rows(i)("Linh_vuc_khcn") = IIf(dtLinhVuc.DefaultView(0)("Linh_vuc_khcn").ToString = "", "", dtLinhVuc.DefaultView(0)("Linh_vuc_khcn"))
                        dt.Rows(i)("Linh_vuc_khxh") = IIf(dtLinhVuc.DefaultView(0)("Linh_vuc_khxh").ToString = "", "", dtLinhVuc.DefaultView(0)("Linh_vuc_khxh"))
                        dt.Rows(i)("Linh_vuc_vhttdl") = IIf(dtLinhVuc.DefaultView(0)("Linh_vuc_vhttdl").ToString = "", "", dtLinhVuc.DefaultView(0)("Linh_vuc_vhttdl"))
                        dt.Rows(i)("Linh_vuc_khac") = IIf(dtLinhVuc.DefaultView(0)("Linh_vuc_khac").ToString = "", "", dtLinhVuc.DefaultView(0)("Linh_vuc_khac"))
                    End If

                    If Not dt.Columns.Contains("Hang_vien_chuc_I") Then dt.Columns.Add("Hang_vien_chuc_I")
                    If Not dt.Columns.Contains("Hang_vien_chuc_II") Then dt.Columns.Add("Hang_vien_chuc_II")
                    If Not dt.Columns.Contains("Hang_vien_chuc_III") Then dt.Columns.Add("Hang_vien_chuc_III")
                    If Not dt.Columns.Contains("Hang_vien_chuc_IV") Then dt.Columns.Add("Hang_vien_chuc_IV")
                    dtHangVienChuc.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban")
                    If dtHangVienChuc.DefaultView.Count > 0 Then
                        dt.Rows(i)("Hang_vien_chuc_I") = IIf(dtHangVienChuc.DefaultView(0)("Hang_vien_chuc_I").ToString = "", "", dtHangVienChuc.DefaultView(0)("Hang_vien_chuc_I"))
                        dt.Rows(i)("Hang_vien_chuc_II") = IIf(dtHangVienChuc.DefaultView(0)("Hang_vien_chuc_II").ToString = "", "", dtHangVienChuc.DefaultView(0)("Hang_vien_chuc_II"))
                        dt.Rows(i)("Hang_vien_chuc_III") = IIf(dtHangVienChuc.DefaultView(0)("Hang_vien_chuc_III").ToString = "", "", dtHangVienChuc.DefaultView(0)("Hang_vien_chuc_III"))
                        dt.Rows(i)("Hang_vien_chuc_IV") = IIf(dtHangVienChuc.DefaultView(0)("Hang_vien_chuc_IV").ToString = "", "", dtHangVienChuc.DefaultView(0)("Hang_vien_chuc_IV"))
                    End If
                    Dim dtHocHamDM As New DataTable
                    ' The catalog is queried again for every row of dt, so N rows mean N queries,
                    ' though its columns are added only on the first pass.
                    dtHocHamDM = dmBLL.LoadDanhMuc("Select * from hrHocHam")
                    If Not dtHocHamDM Is Nothing Then
                        For n As Integer = 0 To dtHocHamDM.Rows.Count - 1
                            ' Column names come from catalog codes: an entry whose Ma_hoc_ham is X
                            ' yields a column named HocHam_X. The report must therefore match the
                            ' codes currently in hrHocHam.
                            If Not dt.Columns.Contains("HocHam_" & dtHocHamDM.Rows(n)("Ma_hoc_ham").ToString) Then dt.Columns.Add("HocHam_" & dtHocHamDM.Rows(n)("Ma_hoc_ham").ToString)
                        Next
                    End If
                    For j As Integer = 0 To dtHocHamDM.Rows.Count - 1
                        ' Matching uses ID_hoc_ham, while the column name uses Ma_hoc_ham from the
                        ' same catalog row. For ID_phong_ban 7 and ID_hoc_ham 2, the filter is
                        ' "ID_phong_ban=7 And ID_hoc_ham=2", and the So_luong_hoc_ham found lands
                        ' in that entry's HocHam_ column. An entry with no match leaves its cell
                        ' DBNull.
                        dtHocHam.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban") & " And ID_hoc_ham=" & dtHocHamDM.Rows(j)("ID_hoc_ham")
                        If dtHocHam.DefaultView.Count > 0 Then
                            dt.Rows(i)("HocHam_" & dtHocHamDM.Rows(j)("Ma_hoc_ham").ToString) = dtHocHam.DefaultView(0)("So_luong_hoc_ham")
                        End If
                    Next

                    ' Ordering by So_thu_tu fixes the order in which the HocVi_ columns are
                    ' appended to dt. Their naming follows the same code-to-column rule as the
                    ' HocHam_ block, and the catalog is again queried once per row of dt.
                    Dim dtHocViDM As DataTable = dmBLL.LoadDanhMuc("Select * from hrHocVi order by So_thu_tu")
                    If Not dtHocViDM Is Nothing Then
                        For n As Integer = 0 To dtHocViDM.Rows.Count - 1
                            If Not dt.Columns.Contains("HocVi_" & dtHocViDM.Rows(n)("Ma_hoc_vi").ToString) Then dt.Columns.Add("HocVi_" & dtHocViDM.Rows(n)("Ma_hoc_vi").ToString)
                        Next
                    End If
                    For j As Integer = 0 To dtHocViDM.Rows.Count - 1
                        ' The filter pairs ID_phong_ban with ID_hoc_vi, and the copied field is
                        ' So_luong_hoc_vi.
                        dtHocVi.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban") & " And ID_hoc_vi=" & dtHocViDM.Rows(j)("ID_hoc_vi")
                        If dtHocVi.DefaultView.Count > 0 Then
                            dt.Rows(i)("HocVi_" & dtHocViDM.Rows(j)("Ma_hoc_vi").ToString) = dtHocVi.DefaultView(0)("So_luong_hoc_vi")
                        End If
                    Next

                    ' The five LLCT_ columns, the Tin_hoc_ pair, the language columns and the
                    ' Tieng_dan_toc_ columns below all take one row of their own lookup table per
                    ' ID_phong_ban. They use the same DBNull-to-empty-string copy as the Linh_vuc_
                    ' block.
                    If Not dt.Columns.Contains("LLCT_cu_nhan") Then dt.Columns.Add("LLCT_cu_nhan")
                    If Not dt.Columns.Contains("LLCT_cao_cap") Then dt.Columns.Add("LLCT_cao_cap")
                    If Not dt.Columns.Contains("LLCT_trung_cap") Then dt.Columns.Add("LLCT_trung_cap")
                    If Not dt.Columns.Contains("LLCT_so_cap") Then dt.Columns.Add("LLCT_so_cap")
                    If Not dt.Columns.Contains("LLCT_khac") Then dt.Columns.Add("LLCT_khac")
                    dtLLCT.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban")
                    If dtLLCT.DefaultView.Count > 0 Then
                        dt.Rows(i)("LLCT_cu_nhan") = IIf(dtLLCT.DefaultView(0)("LLCT_cu_nhan").ToString = "", "", dtLLCT.DefaultView(0)("LLCT_cu_nhan"))
                        dt.Rows(i)("LLCT_cao_cap") = IIf(dtLLCT.DefaultView(0)("LLCT_cao_cap").ToString = "", "", dtLLCT.DefaultView(0)("LLCT_cao_cap"))
                        dt.Rows(i)("LLCT_trung_cap") = IIf(dtLLCT.DefaultView(0)("LLCT_trung_cap").ToString = "", "", dtLLCT.DefaultView(0)("LLCT_trung_cap"))
                        dt.Rows(i)("LLCT_so_cap") = IIf(dtLLCT.DefaultView(0)("LLCT_so_cap").ToString = "", "", dtLLCT.DefaultView(0)("LLCT_so_cap"))
                        dt.Rows(i)("LLCT_khac") = IIf(dtLLCT.DefaultView(0)("LLCT_khac").ToString = "", "", dtLLCT.DefaultView(0)("LLCT_khac"))
                    End If
                    If Not dt.Columns.Contains("Tin_hoc_trung_cap") Then dt.Columns.Add("Tin_hoc_trung_cap")
                    If Not dt.Columns.Contains("Tin_hoc_chung_chi") Then dt.Columns.Add("Tin_hoc_chung_chi")
                    dtTinHoc.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban")
                    If dtTinHoc.DefaultView.Count > 0 Then
                        dt.Rows(i)("Tin_hoc_trung_cap") = IIf(dtTinHoc.DefaultView(0)("Tin_hoc_trung_cap").ToString = "", "", dtTinHoc.DefaultView(0)("Tin_hoc_trung_cap"))
                        dt.Rows(i)("Tin_hoc_chung_chi") = IIf(dtTinHoc.DefaultView(0)("Tin_hoc_chung_chi").ToString = "", "", dtTinHoc.DefaultView(0)("Tin_hoc_chung_chi"))
                    End If


                    If Not dt.Columns.Contains("Tieng_anh_dai_hoc") Then dt.Columns.Add("Tieng_anh_dai_hoc")
                    If Not dt.Columns.Contains("Tieng_anh_chung_chi") Then dt.Columns.Add("Tieng_anh_chung_chi")
                    If Not dt.Columns.Contains("khac_dai_hoc") Then dt.Columns.Add("khac_dai_hoc")
                    If Not dt.Columns.Contains("khac_chung_chi") Then dt.Columns.Add("khac_chung_chi")
                    dtNgoaiNgu.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban")
                    If dtNgoaiNgu.DefaultView.Count > 0 Then
                        dt.Rows(i)("Tieng_anh_dai_hoc") = IIf(dtNgoaiNgu.DefaultView(0)("Tieng_anh_dai_hoc").ToString = "", "", dtNgoaiNgu.DefaultView(0)("Tieng_anh_dai_hoc"))
                        dt.Rows(i)("Tieng_anh_chung_chi") = IIf(dtNgoaiNgu.DefaultView(0)("Tieng_anh_chung_chi").ToString = "", "", dtNgoaiNgu.DefaultView(0)("Tieng_anh_chung_chi"))
                        dt.Rows(i)("khac_dai_hoc") = IIf(dtNgoaiNgu.DefaultView(0)("khac_dai_hoc").ToString = "", "", dtNgoaiNgu.DefaultView(0)("khac_dai_hoc"))
                        dt.Rows(i)("khac_chung_chi") = IIf(dtNgoaiNgu.DefaultView(0)("khac_chung_chi").ToString = "", "", dtNgoaiNgu.DefaultView(0)("khac_chung_chi"))
                    End If

                    If Not dt.Columns.Contains("Tieng_dan_toc_tong_so") Then dt.Columns.Add("Tieng_dan_toc_tong_so")
                    If Not dt.Columns.Contains("Tieng_dan_toc_giao_tiep") Then dt.Columns.Add("Tieng_dan_toc_giao_tiep")
                    If Not dt.Columns.Contains("Tieng_dan_toc_chung_chi") Then dt.Columns.Add("Tieng_dan_toc_chung_chi")

                    dtTiengDanToc.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban")
                    If dtTiengDanToc.DefaultView.Count > 0 Then
                        dt.Rows(i)("Tieng_dan_toc_tong_so") = IIf(dtTiengDanToc.DefaultView(0)("Tieng_dan_toc_tong_so").ToString = "", "", dtTiengDanToc.DefaultView(0)("Tieng_dan_toc_tong_so"))
                        dt.Rows(i)("Tieng_dan_toc_giao_tiep") = IIf(dtTiengDanToc.DefaultView(0)("Tieng_dan_toc_giao_tiep").ToString = "", "", dtTiengDanToc.DefaultView(0)("Tieng_dan_toc_giao_tiep"))
                        dt.Rows(i)("Tieng_dan_toc_chung_chi") = IIf(dtTiengDanToc.DefaultView(0)("Tieng_dan_toc_chung_chi").ToString = "", "", dtTiengDanToc.DefaultView(0)("Tieng_dan_toc_chung_chi"))
                    End If


                    ' The seven age columns are all taken from a single dtDoTuoi row for the
                    ' current ID_phong_ban, so they come together or not at all.
                    If Not dt.Columns.Contains("So_luong_tuoi_duoi_30") Then dt.Columns.Add("So_luong_tuoi_duoi_30")
                    If Not dt.Columns.Contains("So_luong_tuoi_31_40") Then dt.Columns.Add("So_luong_tuoi_31_40")
                    If Not dt.Columns.Contains("So_luong_tuoi_41_50") Then dt.Columns.Add("So_luong_tuoi_41_50")
                    If Not dt.Columns.Contains("So_luong_tuoi_51_60") Then dt.Columns.Add("So_luong_tuoi_51_60")
                    If Not dt.Columns.Contains("So_luong_tuoi_nu_51_55") Then dt.Columns.Add("So_luong_tuoi_nu_51_55")
                    If Not dt.Columns.Contains("So_luong_tuoi_nam_56_60") Then dt.Columns.Add("So_luong_tuoi_nam_56_60")
                    If Not dt.Columns.Contains("Do_tuoi_tren_nghi_huu") Then dt.Columns.Add("Do_tuoi_tren_nghi_huu")
                    dtDoTuoi.DefaultView.RowFilter = "ID_phong_ban=" & dt.Rows(i)("ID_phong_ban")
                    If dtDoTuoi.DefaultView.Count > 0 Then
                        dt.Rows(i)("So_luong_tuoi_duoi_30") = IIf(dtDoTuoi.DefaultView(0)("So_luong_tuoi_duoi_30").ToString = "", "", dtDoTuoi.DefaultView(0)("So_luong_tuoi_duoi_30"))
                        dt.Rows(i)("So_luong_tuoi_31_40") = IIf(dtDoTuoi.DefaultView(0)("So_luong_tuoi_31_40").ToString = "", "", dtDoTuoi.DefaultView(0)("So_luong_tuoi_31_40"))
                        dt.Rows(i)("So_luong_tuoi_41_50") = IIf(dtDoTuoi.DefaultView(0)("So_luong_tuoi_41_50").ToString = "", "", dtDoTuoi.DefaultView(0)("So_luong_tuoi_41_50"))
                        dt.Rows(i)("So_luong_tuoi_51_60") = IIf(dtDoTuoi.DefaultView(0)("So_luong_tuoi_51_60").ToString = "", "", dtDoTuoi.DefaultView(0)("So_luong_tuoi_51_60"))
                        dt.Rows(i)("So_luong_tuoi_nu_51_55") = IIf(dtDoTuoi.DefaultView(0)("So_luong_tuoi_nu_51_55").ToString = "", "", dtDoTuoi.DefaultView(0)("So_luong_tuoi_nu_51_55"))
                        dt.Rows(i)("So_luong_tuoi_nam_56_60") = IIf(dtDoTuoi.DefaultView(0)("So_luong_tuoi_nam_56_60").ToString = "", "", dtDoTuoi.DefaultView(0)("So_luong_tuoi_nam_56_60"))
                        dt.Rows(i)("Do_tuoi_tren_nghi_huu") = IIf(dtDoTuoi.DefaultView(0)("Do_tuoi_tren_nghi_huu").ToString = "", "", dtDoTuoi.DefaultView(0)("Do_tuoi_tren_nghi_huu"))
                    End If
                Next
                Dim frmView = New frmReportView
                ' Only the lookup tables' views were filtered above. dt's own DefaultView has no
                ' RowFilter, so every department row reaches the report.
                ' This report is shown by name, with the filled view. The second report instead
                ' fills C1Report1 first and passes the component.
                frmView.ShowDialog("rptBM01_VC_BNV", dt.DefaultView, "", "", "", "", False)
            ElseIf rdDanhSachVaTienLuong.Checked Then
                Report_Name = "BaoCaoDanhSachVaTienLuongCongChuc"
                ' In this branch dt has one row per ID_can_bo. The allowance values are spread
                ' across one new column per allowance type.
                dt = bctkBLL.BaoCao_DanhSach_Va_TienLuong_CongChuc_Load_list()
                Dim dtPhuCap As DataTable = bctkBLL.BaoCao_DanhSach_PhuCap_CongChuc_Load_list()
                ' The catalog is read once per click, unlike the catalogs in the first branch. It
                ' is sorted by Ma_phu_cap, which sets the order of the new columns, while each
                ' column is named by ID_loai_phu_cap.
                Dim dtPhuCapDM As DataTable = dmBLL.LoadDanhMuc("Select * from hrLoaiPhuCap order by Ma_phu_cap")
                For i As Integer = 0 To dt.Rows.Count - 1
                    For k As Integer = 0 To dtPhuCapDM.Rows.Count - 1
                        ' For ID_can_bo 12 and ID_loai_phu_cap 3, the column is Phu_cap_3 and the
                        ' filter is "ID_can_bo=12 And ID_loai_phu_cap=3". The first matching
                        ' He_so_phu_cap is copied in as text. A member without that allowance
                        ' keeps DBNull in the column.
                        If Not dt.Columns.Contains("Phu_cap_" & dtPhuCapDM.Rows(k)("ID_loai_phu_cap")) Then dt.Columns.Add("Phu_cap_" & dtPhuCapDM.Rows(k)("ID_loai_phu_cap"))

                        dtPhuCap.DefaultView.RowFilter = "ID_can_bo=" & dt.Rows(i)("ID_can_bo") & " And ID_loai_phu_cap=" & dtPhuCapDM.Rows(k)("ID_loai_phu_cap")
                        If dtPhuCap.DefaultView.Count > 0 Then
                            dt.Rows(i)("Phu_cap_" & dtPhuCapDM.Rows(k)("ID_loai_phu_cap")) = dtPhuCap.DefaultView(0)("He_so_phu_cap")
                        End If
                    Next
                Next
                ' The filled view is passed together with dtPhuCapDM, the catalog that named the
                ' Phu_cap_ columns. This call runs before C1Report1 is handed to the viewer below.
                BaoCao_DanhSach_Va_TienLuong_CongChuc(C1Report1, Report_Name, dt.DefaultView, dtPhuCapDM, "", "", "", "")
                Dim frmView = New frmReportView
                frmView.ShowDialog(C1Report1)
            End If
        Catch ex As Exception
            ' A failure anywhere in either branch lands here, including one partway through
            ' filling dt. Only the message text is shown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' This is the handler wired to cmdClose.Click through Handles, so it is the close path the
    ''' button uses.
    ''' </summary>
    Private Sub cmdClose_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub rdM1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdM1.CheckedChanged

    End Sub
End Class
