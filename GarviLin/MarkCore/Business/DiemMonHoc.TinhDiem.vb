Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>The marks rules: process average, exam eligibility and the subject mark.</summary>
    Partial Public Class DiemMonHoc
        ''' <summary>
        ''' Evaluates a mark formula whose names are component symbols (Ky_hieu) or THI, TH, TBCBP;
        ''' Nothing when it cannot be evaluated.
        ''' </summary>
        Public Shared Function Tinh_cong_thuc(ByVal Cong_thuc As String, ByVal Bien As Dictionary(Of String, Double)) As Object
            Try
                Dim expr As String = Cong_thuc
                Dim names As New List(Of String)(Bien.Keys)
                names.Sort(Function(a, b) b.Length.CompareTo(a.Length))
                For Each n As String In names
                    expr = Regex.Replace(expr, "\b" & Regex.Escape(n) & "\b", Bien(n).ToString(CultureInfo.InvariantCulture), RegexOptions.IgnoreCase)
                Next
                Dim v As Object = New DataTable().Compute(expr, "")
                If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
                Return CDbl(v)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' The process average of the component marks: each weighted by the Ty_le (per-component
        ''' mode, Tinh_theo_ty_le_thanh_phan = 1) or Ty_le_nhom (group mode) it was stored with;
        ''' Nothing when no component has a mark. Each entry holds {Diem, Ty_le, Ty_le_nhom}.
        ''' </summary>
        Public Function Tinh_TBCBP(ByVal Diem As Dictionary(Of Integer, Double())) As Object
            If Diem.Count = 0 Then Return Nothing
            If mCong_thuc_TBCBP <> "" Then
                Dim v As Object = Tinh_cong_thuc(mCong_thuc_TBCBP, Bien_thanh_phan(Diem))
                If v IsNot Nothing Then Return QuyCheDiem.Lam_tron(CDbl(v), mQuyChe.TBCBP_lam_tron)
            End If
            Dim tong As Double = 0, ts As Double = 0
            For Each d As Double() In Diem.Values
                Dim w As Double = If(mQuyChe.Tinh_theo_ty_le_thanh_phan = 0, d(2), d(1))
                ts += w
                tong += d(0) * w
            Next
            If ts = 0 Then Return Nothing
            Return QuyCheDiem.Lam_tron(tong / ts, mQuyChe.TBCBP_lam_tron)
        End Function

        ''' <summary>Weight of the process average in the subject mark, in percent: the sum of the group weights in group mode, else what the exam (Thi_he_so) leaves.</summary>
        Public Function Ty_le_qua_trinh(ByVal Diem As Dictionary(Of Integer, Double())) As Double
            If mQuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                Dim t As Double = 0
                For Each d As Double() In Diem.Values
                    t += d(2)
                Next
                Return t
            End If
            Return 100 - mQuyChe.Thi_he_so
        End Function

        Protected Function Bien_thanh_phan(ByVal Diem As Dictionary(Of Integer, Double())) As Dictionary(Of String, Double)
            Dim b As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To mThanhPhan.Count - 1
                With mThanhPhan(i)
                    If (.Ky_hieu & "") <> "" Then b(.Ky_hieu) = If(Diem.ContainsKey(.ID_thanh_phan), Diem(.ID_thanh_phan)(0), 0)
                End With
            Next
            Return b
        End Function

        ''' <summary>
        ''' The subject mark from the process average and the exam: TBCBP weighted by
        ''' Ty_le_qua_trinh, the exam by the rest; a practical subject takes its practical mark;
        ''' theory and practice take the mean of both exams when Tinh_TBC_diem_thi_LT_TH = 1, else
        ''' the mean of the theory result and the practical mark; a formula of the programme
        ''' replaces all of it. Rounded by TBCHP_lam_tron (TBCHP_tot_nghiep_lam_tron for a
        ''' graduation subject).
        ''' </summary>
        Public Function Tinh_TBCHP(ByVal Diem As Dictionary(Of Integer, Double()), ByVal Diem_thi As Object, ByVal Diem_thuc_hanh As Object, ByRef TBCBP As Object, ByRef TB_diem_thi As Object) As Object
            TBCBP = Tinh_TBCBP(Diem)
            Dim lt As Double = If(Diem_thi Is Nothing, 0, CDbl(Diem_thi))
            Dim th As Double = If(Diem_thuc_hanh Is Nothing, 0, CDbl(Diem_thuc_hanh))
            Dim lam_tron As Integer = If(mMon_tot_nghiep, mQuyChe.TBCHP_tot_nghiep_lam_tron, mQuyChe.TBCHP_lam_tron)
            TB_diem_thi = Diem_thi
            If mMon_thuc_hanh Then
                If Diem_thuc_hanh Is Nothing AndAlso Diem_thi Is Nothing Then Return Nothing
                TB_diem_thi = If(Diem_thuc_hanh IsNot Nothing, th, lt)
                Return QuyCheDiem.Lam_tron(CDbl(TB_diem_thi), lam_tron)
            End If
            If Diem_thi Is Nothing Then Return Nothing
            If mMon_ly_thuyet_thuc_hanh AndAlso mQuyChe.Tinh_TBC_diem_thi_LT_TH = 1 Then
                TB_diem_thi = QuyCheDiem.Lam_tron((lt + th) / 2, mQuyChe.Thi_lam_tron)
            End If
            If mCong_thuc_TBCHP <> "" Then
                Dim b As Dictionary(Of String, Double) = Bien_thanh_phan(Diem)
                b("THI") = lt
                b("TH") = th
                b("TBCBP") = If(TBCBP Is Nothing, 0, CDbl(TBCBP))
                Dim v As Object = Tinh_cong_thuc(mCong_thuc_TBCHP, b)
                If v IsNot Nothing Then Return QuyCheDiem.Lam_tron(CDbl(v), lam_tron)
            End If
            Dim wP As Double = Ty_le_qua_trinh(Diem)
            Dim kq As Double = If(TBCBP Is Nothing, 0, CDbl(TBCBP)) * wP / 100 + CDbl(TB_diem_thi) * (100 - wP) / 100
            If mMon_ly_thuyet_thuc_hanh AndAlso mQuyChe.Tinh_TBC_diem_thi_LT_TH = 0 AndAlso Diem_thuc_hanh IsNot Nothing Then
                kq = (kq + th) / 2
            End If
            Return QuyCheDiem.Lam_tron(kq, lam_tron)
        End Function

        ''' <summary>
        ''' Recomputes the subject mark of every exam attempt of ID_diem in this attempt and term
        ''' (svDiemHocPhan), and puts the best one on svDiem. A student barred from the exam has
        ''' exam mark 0.
        ''' </summary>
        Public Sub Tinh_diem_hoc_phan(ByVal ID_diem As Integer)
            ' The component marks of the study attempt: those of this term, or, for an exam sat in a
            ' later term than the course (a deferred or second exam), those of the attempt's latest term.
            Dim dtTP As DataTable = Query("SELECT ID_thanh_phan, Diem, Ty_le, Ty_le_nhom FROM svDiemThanhPhan t WHERE ID_diem=@ID_diem AND Lan_hoc=@Lan_hoc " & _
                "AND (Nam_hoc, Hoc_ky) = (SELECT x.Nam_hoc, x.Hoc_ky FROM svDiemThanhPhan x WHERE x.ID_diem=@ID_diem AND x.Lan_hoc=@Lan_hoc " & _
                "ORDER BY (x.Hoc_ky=@Hoc_ky AND x.Nam_hoc=@Nam_hoc) DESC, x.Nam_hoc DESC, x.Hoc_ky DESC LIMIT 1) ORDER BY Lan_kiem_tra", _
                P("@ID_diem", ID_diem), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            Dim diem As New Dictionary(Of Integer, Double())
            For Each r As DataRow In dtTP.Rows
                diem(CInt(r("ID_thanh_phan"))) = New Double() {CDbl(r("Diem")), CDbl(r("Ty_le")), CDbl(r("Ty_le_nhom"))}
            Next
            Dim dtThi As DataTable = Query("SELECT t.Lan_thi, t.Diem_thi, h.Diem_thuc_hanh FROM svDiemThi t FULL JOIN (SELECT * FROM svDiemThucHanh WHERE ID_diem=@ID_diem AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc) h " & _
                "ON h.Lan_thi=t.Lan_thi WHERE (t.ID_diem=@ID_diem AND t.Lan_hoc=@Lan_hoc AND t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc) OR t.ID_diem IS NULL", _
                P("@ID_diem", ID_diem), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            Dim khong_thi As Boolean = CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachKhongThi k INNER JOIN svDiem d ON d.ID_sv=k.ID_sv AND d.ID_mon=k.ID_mon WHERE d.ID_diem=@ID_diem AND k.Hoc_ky=@Hoc_ky AND k.Nam_hoc=@Nam_hoc AND COALESCE(k.Duyet,1)=1", _
                P("@ID_diem", ID_diem), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))) > 0
            Exec("DELETE FROM svDiemHocPhan WHERE ID_diem=@ID_diem AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND COALESCE(Locked,0)=0", _
                P("@ID_diem", ID_diem), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            For Each r As DataRow In dtThi.Rows
                Dim Lan_thi As Integer = If(IsDBNull(r("Lan_thi")), 1, CInt(r("Lan_thi")))
                Dim thi As Object = If(IsDBNull(r("Diem_thi")), Nothing, CObj(CDbl(r("Diem_thi"))))
                Dim th As Object = If(IsDBNull(r("Diem_thuc_hanh")), Nothing, CObj(CDbl(r("Diem_thuc_hanh"))))
                If khong_thi Then thi = 0.0
                Dim TBCBP As Object = Nothing, TB_thi As Object = Nothing
                Dim TBCHP As Object = Tinh_TBCHP(diem, thi, th, TBCBP, TB_thi)
                If TBCHP Is Nothing Then Continue For
                Dim d As Double = CDbl(TBCHP)
                ' A locked subject mark of the attempt stays as it is.
                If CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDiemHocPhan WHERE ID_diem=@ID_diem AND Lan_hoc=@Lan_hoc AND Lan_thi=@Lan_thi AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                    P("@ID_diem", ID_diem), P("@Lan_hoc", mLan_hoc), P("@Lan_thi", Lan_thi), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))) > 0 Then Continue For
                Exec("INSERT INTO svDiemHocPhan (ID_diem, Lan_hoc, Lan_thi, Hoc_ky, Nam_hoc, TBCBP, Diem_thi, TBCHP, Diem_so, Diem_chu, Dat, Du_lieu_tinh_diem) " & _
                    "VALUES (@ID_diem, @Lan_hoc, @Lan_thi, @Hoc_ky, @Nam_hoc, @TBCBP, @Diem_thi, @TBCHP, @Diem_so, @Diem_chu, @Dat, @Du_lieu)", _
                    P("@ID_diem", ID_diem), P("@Lan_hoc", mLan_hoc), P("@Lan_thi", Lan_thi), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc), P("@TBCBP", TBCBP), P("@Diem_thi", TB_thi), _
                    P("@TBCHP", d), P("@Diem_so", mQuyChe.Quy_doi_thang_4(d)), P("@Diem_chu", mQuyChe.Quy_doi_diem_chu(d)), P("@Dat", If(mQuyChe.Dat(d), 1, 0)), _
                    P("@Du_lieu", "TBCBP=" & If(TBCBP, "").ToString() & ";Thi=" & If(TB_thi, "").ToString() & ";Ty_le_qua_trinh=" & Ty_le_qua_trinh(diem).ToString(CultureInfo.InvariantCulture)))
            Next
            Cap_nhat_diem_tong_ket(ID_diem)
        End Sub

        ''' <summary>svDiem takes the best subject mark over all attempts.</summary>
        Public Shared Sub Cap_nhat_diem_tong_ket(ByVal ID_diem As Integer)
            UDB.Execute("UPDATE svDiem d SET TBCHP=b.TBCHP, Diem_so=b.Diem_so, Diem_chu=b.Diem_chu, Dat=b.Dat FROM " & _
                "(SELECT TBCHP, Diem_so, Diem_chu, Dat FROM svDiemHocPhan WHERE ID_diem=@ID_diem AND Huy=0 ORDER BY TBCHP DESC LIMIT 1) b WHERE d.ID_diem=@ID_diem", New SqlParameter("@ID_diem", ID_diem))
            UDB.Execute("UPDATE svDiem SET TBCHP=NULL, Diem_so=NULL, Diem_chu=NULL, Dat=0 WHERE ID_diem=@ID_diem AND NOT EXISTS (SELECT 1 FROM svDiemHocPhan WHERE ID_diem=@ID_diem AND Huy=0)", New SqlParameter("@ID_diem", ID_diem))
        End Sub

        ''' <summary>
        ''' Exam eligibility of ID_diem in this attempt: barred when the absences pass
        ''' Phan_tram_nghi_toi_da percent of the periods (So_tiet_tin_chi per credit), when practical
        ''' work is missing, when marked not to sit, or when the process average is below
        ''' Diem_TBCBP_du_thi. Barred students are kept in svDanhSachKhongThi.
        ''' </summary>
        Public Sub Xet_dieu_kien_du_thi(ByVal ID_diem As Integer)
            Dim ly_do As New List(Of String)
            Dim dd As DataTable = Query("SELECT * FROM svDiemDanh WHERE ID_diem=@ID_diem AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                P("@ID_diem", ID_diem), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            Dim so_tiet As Double = mSo_hoc_trinh * mQuyChe.ThamSo("So_tiet_tin_chi")
            If dd.Rows.Count > 0 Then
                Dim nghi As Double = Val(Convert.ToString(dd.Rows(0)("So_tiet_nghi"), CultureInfo.InvariantCulture)) + Val(Convert.ToString(dd.Rows(0)("So_tiet_nghi_TH"), CultureInfo.InvariantCulture))
                If so_tiet > 0 AndAlso mQuyChe.ThamSo("Phan_tram_nghi_toi_da") > 0 AndAlso nghi * 100 / so_tiet > mQuyChe.ThamSo("Phan_tram_nghi_toi_da") Then ly_do.Add("Nghỉ quá số tiết quy định")
                If CInt(dd.Rows(0)("Thieu_bai_thuc_hanh")) <> 0 Then ly_do.Add("Thiếu bài thực hành")
                If CInt(dd.Rows(0)("Khong_thi_lan")) <> 0 Then ly_do.Add("Không được thi")
            End If
            If mQuyChe.ThamSo("Diem_TBCBP_du_thi") > 0 Then
                Dim dtTP As DataTable = Query("SELECT ID_thanh_phan, Diem, Ty_le, Ty_le_nhom FROM svDiemThanhPhan WHERE ID_diem=@ID_diem AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc ORDER BY Lan_kiem_tra", _
                    P("@ID_diem", ID_diem), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
                Dim diem As New Dictionary(Of Integer, Double())
                For Each r As DataRow In dtTP.Rows
                    diem(CInt(r("ID_thanh_phan"))) = New Double() {CDbl(r("Diem")), CDbl(r("Ty_le")), CDbl(r("Ty_le_nhom"))}
                Next
                Dim tb As Object = Tinh_TBCBP(diem)
                If tb IsNot Nothing AndAlso CDbl(tb) < mQuyChe.ThamSo("Diem_TBCBP_du_thi") Then ly_do.Add("Điểm quá trình dưới mức dự thi")
            End If
            Exec("DELETE FROM svDanhSachKhongThi k USING svDiem d WHERE d.ID_sv=k.ID_sv AND d.ID_mon=k.ID_mon AND d.ID_diem=@ID_diem AND k.Hoc_ky=@Hoc_ky AND k.Nam_hoc=@Nam_hoc", _
                P("@ID_diem", ID_diem), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            If ly_do.Count > 0 Then
                Exec("INSERT INTO svDanhSachKhongThi (ID_diem, ID_sv, ID_mon, Lan_hoc, Hoc_ky, Nam_hoc, Ly_do, Ky_hieu_khong_thi, Duyet) " & _
                    "SELECT ID_diem, ID_sv, ID_mon, @Lan_hoc, @Hoc_ky, @Nam_hoc, @Ly_do, 'KDT', 1 FROM svDiem WHERE ID_diem=@ID_diem", _
                    P("@ID_diem", ID_diem), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc), P("@Ly_do", String.Join("; ", ly_do.ToArray())))
            End If
        End Sub
    End Class
End Namespace
