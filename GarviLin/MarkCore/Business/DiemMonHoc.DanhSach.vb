Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>Lists drawn from the marks of the students of classes: retakes, improvements, barred.</summary>
    Partial Public Class DiemMonHoc
        ''' <summary>The students of a class selection (dsID_lop, else system, faculty, cohort).</summary>
        Public Shared ReadOnly SQL_SinhVienLop As String = _
            "SELECT s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, l.ID_lop, l.Ten_lop, l.ID_dt FROM svSinhVien s INNER JOIN svLop l ON l.ID_lop=s.ID_lop " & _
            "WHERE (l.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[]) OR (@dsID_lop IN ('', '0') AND l.ID_he=@ID_he AND (l.ID_khoa=@ID_khoa OR @ID_khoa=0) AND (l.Khoa_hoc=@Khoa_hoc OR @Khoa_hoc=0)))"

        ''' <summary>The selection of another class object (the Entity one) as the marks' Lop.</summary>
        Public Shared Function Lop_chon(ByVal objLop As Object) As Lop
            ' An Entity Lop object passes through as is. Any other object is read late-bound, so
            ' it must expose ID_he, ID_khoa, Khoa_hoc, dsID_lop and Nien_khoa.
            If TypeOf objLop Is Lop Then Return CType(objLop, Lop)
            Dim o As New Lop
            o.ID_he = CInt(objLop.ID_he) : o.ID_khoa = CInt(objLop.ID_khoa) : o.Khoa_hoc = CInt(objLop.Khoa_hoc)
            ' dsID_lop may come through as Nothing here; P_Lop later turns it into an empty
            ' string.
            o.dsID_lop = CStr(objLop.dsID_lop) : o.Nien_khoa = CStr(objLop.Nien_khoa)
            Return o
        End Function

        Public Shared Function P_Lop(ByVal objLop As Lop) As SqlParameter()
            ' An empty dsID_lop makes SQL_SinhVienLop fall back to the system, faculty and cohort,
            ' where 0 means any. Example: "12,15" selects classes 12 and 15 only; "" with ID_khoa
            ' 0 and Khoa_hoc 5 selects every class of ID_he in cohort 5.
            Return New SqlParameter() {P("@dsID_lop", If(objLop.dsID_lop, "")), P("@ID_he", objLop.ID_he), P("@ID_khoa", objLop.ID_khoa), P("@Khoa_hoc", objLop.Khoa_hoc)}
        End Function

        ''' <summary>
        ''' Joins the class parameters with those of one query, keeping a's order before b's, for
        ''' queries that embed SQL_SinhVienLop.
        ''' </summary>
        Protected Shared Function Noi(ByVal a() As SqlParameter, ByVal ParamArray b() As SqlParameter) As SqlParameter()
            Dim l As New List(Of SqlParameter)(a)
            l.AddRange(b)
            Return l.ToArray()
        End Function

        ''' <summary>
        ''' The subjects a student failed (best mark below Diem_hoc_phan_dat) with how many exam
        ''' attempts he sat in his last study attempt. Thi_lai: those with attempts left
        ''' (So_lan_thi_lai retakes after the first exam); otherwise those to study again, or with
        ''' Khong_du_dieu_kien those barred from the exam, Vang_thi those who missed it, Tat_ca all
        ''' that failed. ID_mon 0 is every subject.
        ''' </summary>
        Public Function Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(ByVal objLop As Lop, ByVal Thi_lai As Boolean, ByVal ID_mon As Integer, ByVal Khong_du_dieu_kien As Boolean, ByVal Vang_thi As Boolean, ByVal Tat_ca As Boolean) As DataView
            ' For each mark, LATERAL takes the latest subject-mark row, by highest Lan_hoc and
            ' then Lan_thi. A mark with no such row drops out. COALESCE makes a missing summary
            ' TBCHP count as 0, that is, as failed. So_lan_thi counts only that study attempt's
            ' rows. Khong_du_dieu_kien counts confirmed or undecided bars in any term. Vang_thi
            ' counts exam rows that carry a note.
            Dim dt As DataTable = UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, sv.ID_sv, sv.Ma_sv, sv.Ho_ten, sv.Ngay_sinh, sv.ID_lop, sv.Ten_lop, d.ID_dt, d.ID_diem, d.ID_mon, m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh, " & _
                "h.Lan_hoc, h.Hoc_ky, h.Nam_hoc, h.Lan_hoc AS Lan_hoc_hp, h.Hoc_ky AS Hoc_ky_hp, h.Nam_hoc AS Nam_hoc_hp, h.TBCBP, h.Diem_thi, h.TBCHP, h.Diem_chu, " & _
                "COALESCE((SELECT MAX(lt.Ten_lop_tc) FROM svDanhSachLopTinChi x INNER JOIN svLopTinChi lt ON lt.ID_lop_tc=x.ID_lop_tc INNER JOIN svMonTinChi mt ON mt.ID_mon_tc=lt.ID_mon_tc " & _
                "WHERE x.ID_sv=d.ID_sv AND mt.ID_mon=d.ID_mon AND mt.Hoc_ky=h.Hoc_ky AND mt.Nam_hoc=h.Nam_hoc), '') AS Ten_lop_tc, " & _
                "(SELECT COUNT(*) FROM svDiemHocPhan x WHERE x.ID_diem=d.ID_diem AND x.Lan_hoc=h.Lan_hoc) AS So_lan_thi, " & _
                "(SELECT COUNT(*) FROM svDanhSachKhongThi k WHERE k.ID_sv=d.ID_sv AND k.ID_mon=d.ID_mon AND COALESCE(k.Duyet,1)=1) AS Khong_du_dieu_kien, " & _
                "(SELECT COUNT(*) FROM svDiemThi t WHERE t.ID_diem=d.ID_diem AND COALESCE(t.Ghi_chu,'')<>'') AS Vang_thi " & _
                "FROM (" & SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon " & _
                "INNER JOIN LATERAL (SELECT * FROM svDiemHocPhan y WHERE y.ID_diem=d.ID_diem ORDER BY y.Lan_hoc DESC, y.Lan_thi DESC LIMIT 1) h ON true " & _
                "WHERE COALESCE(d.TBCHP,0) < @Diem_dat AND (d.ID_mon=@ID_mon OR @ID_mon=0) ORDER BY m.Ten_mon, sv.Ma_sv", _
                Noi(P_Lop(objLop), P("@Diem_dat", mQuyChe.Diem_hoc_phan_dat), P("@ID_mon", ID_mon)))
            Dim v As DataView = dt.DefaultView
            ' The allowed sittings are the first exam plus the retakes. Example: So_lan_thi_lai 1
            ' gives 2.
            Dim so_lan As Integer = 1 + mQuyChe.So_lan_thi_lai
            ' The flags are checked in a fixed order: Tat_ca, then Khong_du_dieu_kien, then
            ' Vang_thi, then Thi_lai; the first one set decides the list.
            If Tat_ca Then
                v.RowFilter = ""
            ElseIf Khong_du_dieu_kien Then
                v.RowFilter = "Khong_du_dieu_kien > 0"
            ElseIf Vang_thi Then
                v.RowFilter = "Vang_thi > 0"
            ElseIf Thi_lai Then
                ' Example with so_lan 2: one sitting and no bar means a retake is still allowed. A
                ' barred student never appears in this list.
                v.RowFilter = "So_lan_thi < " & so_lan & " AND Khong_du_dieu_kien = 0"
            Else
                ' The complement of the retake list: attempts used up or barred. Example:
                ' So_lan_thi 2 with so_lan 2.
                v.RowFilter = "(So_lan_thi >= " & so_lan & " OR Khong_du_dieu_kien > 0)"
            End If
            ' The filter is set on the table's DefaultView, so the returned view and its table are
            ' one.
            Return v
        End Function

        ''' <summary>One row per subject of a detail list with its number of students.</summary>
        Public Function Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(ByVal dvChiTiet As DataView) As DataView
            Dim dt As New DataTable
            dt.Columns.Add("ID_mon", GetType(Integer))
            dt.Columns.Add("Ky_hieu", GetType(String))
            dt.Columns.Add("Ten_mon", GetType(String))
            dt.Columns.Add("So_hoc_trinh", GetType(Double))
            dt.Columns.Add("So_sv", GetType(Integer))
            ' Walks the rows visible through the view's filter in view order, so subjects come out
            ' in order of first appearance.
            For i As Integer = 0 To dvChiTiet.Count - 1
                ' Looks up the summary row already built for this subject, if any.
                Dim f() As DataRow = dt.Select("ID_mon=" & CInt(dvChiTiet(i)("ID_mon")))
                If f.Length = 0 Then
                    dt.Rows.Add(dvChiTiet(i)("ID_mon"), dvChiTiet(i)("Ky_hieu"), dvChiTiet(i)("Ten_mon"), dvChiTiet(i)("So_hoc_trinh"), 1)
                Else
                    ' So_sv counts detail rows. Example: subjects 7, 7, 9 give (7, 2) and (9, 1).
                    f(0)("So_sv") = CInt(f(0)("So_sv")) + 1
                End If
            Next
            ' Leaves the added and counted rows in the Unchanged state.
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        ''' <summary>
        ''' Passed subjects a student may improve: by a new exam (attempts left) or by studying again
        ''' (attempts used), below the top of the conversion table.
        ''' </summary>
        Protected Function Load_CaiThien(ByVal objLop As Lop, ByVal Diem_hoc_phan_dat As Double, ByVal So_lan_thi_lai As Integer, ByVal Thi As Boolean) As DataView
            ' Selects passed marks, TBCHP at or above the threshold, whose Diem_so is below the
            ' top of svDiemQuyDoi; 4 is used when that table is empty. Here So_lan_thi counts exam
            ' rows over all study attempts.
            Dim dt As DataTable = UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, sv.ID_sv, sv.Ma_sv, sv.Ho_ten, sv.Ngay_sinh, sv.ID_lop, sv.Ten_lop, d.ID_dt, d.ID_diem, d.ID_mon, m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh, " & _
                "d.Hoc_ky, d.Nam_hoc, d.TBCHP, d.Diem_chu, (SELECT COUNT(*) FROM svDiemHocPhan x WHERE x.ID_diem=d.ID_diem) AS So_lan_thi " & _
                "FROM (" & SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon " & _
                "WHERE d.TBCHP >= @Diem_dat AND d.Diem_so < (SELECT COALESCE(MAX(Diem_so),4) FROM svDiemQuyDoi) ORDER BY m.Ten_mon, sv.Ma_sv", _
                Noi(P_Lop(objLop), P("@Diem_dat", Diem_hoc_phan_dat)))
            ' Thi keeps marks with sittings left; otherwise marks with sittings used. Example:
            ' So_lan_thi_lai 1 gives "So_lan_thi < 2" or "So_lan_thi >= 2".
            dt.DefaultView.RowFilter = "So_lan_thi " & If(Thi, "<", ">=") & " " & (1 + So_lan_thi_lai)
            Return dt.DefaultView
        End Function

        Public Function Load_DanhSachHocPhan_ThiCaiThien_ChiTietNhieuMon(ByVal objLop As Lop, ByVal Diem_hoc_phan_dat As Double, ByVal So_lan_thi_lai As Integer) As DataView
            ' Improvement by a new exam: marks that still have sittings left.
            Return Load_CaiThien(objLop, Diem_hoc_phan_dat, So_lan_thi_lai, True)
        End Function

        Public Function Load_DanhSachHocPhan_ThiCaiThien_TongHop(ByVal objLop As Lop, ByVal Diem_hoc_phan_dat As Double, ByVal So_lan_thi_lai As Integer) As DataView
            ' The same exam-improvement list, reduced to one row per subject with its count.
            Return Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(Load_CaiThien(objLop, Diem_hoc_phan_dat, So_lan_thi_lai, True))
        End Function

        Public Function Load_DanhSachHocPhan_HocCaiThien_ChiTietNhieuMon(ByVal objLop As Lop, ByVal Diem_hoc_phan_dat As Double, ByVal So_lan_thi_lai As Integer) As DataView
            ' Improvement by studying again: marks whose sittings are used up.
            Return Load_CaiThien(objLop, Diem_hoc_phan_dat, So_lan_thi_lai, False)
        End Function

        Public Function Load_DanhSachHocPhan_HocCaiThien_TongHop(ByVal objLop As Lop, ByVal Diem_hoc_phan_dat As Double, ByVal So_lan_thi_lai As Integer) As DataView
            ' The study-again improvement list, reduced to one row per subject.
            Return Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(Load_CaiThien(objLop, Diem_hoc_phan_dat, So_lan_thi_lai, False))
        End Function

        ''' <summary>The barred students of the classes in a term, one subject or all (ID_mon 0).</summary>
        Protected Function Load_KhongThi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal objLop As Lop) As DataView
            ' Every bar in the term is listed, whatever its Duyet. The LEFT JOIN keeps a bar that
            ' has no attendance row, with its absences left NULL.
            Dim dt As DataTable = UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, sv.ID_sv, sv.Ma_sv, sv.Ho_ten, sv.Ngay_sinh, sv.ID_lop, sv.Ten_lop, d.ID_dt, d.ID_diem, d.ID_mon, m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh, " & _
                "k.Lan_hoc AS Lan_hoc_kt, k.Hoc_ky, k.Nam_hoc, k.Ly_do, k.Ky_hieu_khong_thi, k.Duyet, dd.So_tiet_nghi, dd.So_tiet_nghi_TH " & _
                "FROM (" & SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon " & _
                "INNER JOIN svDanhSachKhongThi k ON k.ID_sv=d.ID_sv AND k.ID_mon=d.ID_mon LEFT JOIN svDiemDanh dd ON dd.ID_diem=d.ID_diem AND dd.Lan_hoc=k.Lan_hoc AND dd.Hoc_ky=k.Hoc_ky AND dd.Nam_hoc=k.Nam_hoc " & _
                "WHERE k.Hoc_ky=@Hoc_ky AND k.Nam_hoc=@Nam_hoc AND (d.ID_mon=@ID_mon OR @ID_mon=0) ORDER BY m.Ten_mon, sv.Ma_sv", _
                Noi(P_Lop(objLop), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_mon", ID_mon)))
            Return dt.DefaultView
        End Function

        Public Function Load_DanhSachHocPhanKhongDuDieuKienThiChiTietTungMon(ByVal ID_dv As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal objLop As Lop) As DataView
            ' Lists the barred students of one subject, or of all when ID_mon is 0.
            Return Load_KhongThi(Hoc_ky, Nam_hoc, ID_mon, objLop)
        End Function

        Public Function Load_DanhSachHocPhanKhongDuDieuKienThiChiTietNhieuMon(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal ID_Bomon As Integer) As DataView
            ' Passing ID_mon 0 lists the bars of every subject.
            Return Load_KhongThi(Hoc_ky, Nam_hoc, 0, objLop)
        End Function

        Public Function Load_DanhSachHocPhanKhongDuDieuKienThiTongHop(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal ID_Bomon As Integer) As DataView
            ' The bars of every subject, one row per subject with its number of rows.
            Return Load_DanhSachHocPhan_ThiLai_HocLai_TongHop(Load_KhongThi(Hoc_ky, Nam_hoc, 0, objLop))
        End Function

        ''' <summary>The subjects with marks of the classes' students in a term.</summary>
        Public Function Load_DanhSachMonHoc_TongHopDieuKienThi_HocKy(ByVal ID_dv As String, ByVal objLop As Lop, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' A subject is listed when any selected student's mark for it has attendance or a
            ' component mark in the term. DISTINCT keeps one row per subject.
            Return UDB.SelectTable("SELECT DISTINCT m.ID_mon, m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh FROM (" & SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv " & _
                "INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon WHERE EXISTS (SELECT 1 FROM svDiemDanh dd WHERE dd.ID_diem=d.ID_diem AND dd.Hoc_ky=@Hoc_ky AND dd.Nam_hoc=@Nam_hoc) " & _
                "OR EXISTS (SELECT 1 FROM svDiemThanhPhan tp WHERE tp.ID_diem=d.ID_diem AND tp.Hoc_ky=@Hoc_ky AND tp.Nam_hoc=@Nam_hoc) ORDER BY m.Ten_mon", _
                Noi(P_Lop(objLop), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc)))
        End Function
    End Class
End Namespace
