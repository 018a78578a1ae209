Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>
    ''' One student's transcript in a programme (ID_dt): his subject marks by term, year or the
    ''' whole course with their averages (DiemTongKet), the parts of a mark, and the moves of marks
    ''' between programmes.
    ''' </summary>
    Partial Public Class DiemSinhVien
        ''' <summary>
        ''' The system ID, which also selects the mark regulation loaded into mQuyChe.
        ''' </summary>
        Protected mID_he As Integer
        ''' <summary>
        ''' The student and programme whose transcript Bang_diem loads. An ID_dt of 0 makes the
        ''' query match every programme.
        ''' </summary>
        Protected mID_sv As Integer
        Protected mID_dt As Integer
        Protected mQuyChe As QuyCheDiem
        ''' <summary>
        ''' Replaced on each Bang_diem call, so it always describes the last transcript loaded.
        ''' </summary>
        Protected mTongKet As New DiemTongKet
        ''' <summary>
        ''' Cached by Don_vi_su_dung.
        ''' </summary>
        Protected mDon_vi_su_dung As String

        ''' <summary>
        ''' Uses the regulation built without a system.
        ''' </summary>
        Public Sub New()
            mQuyChe = New QuyCheDiem()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
            mQuyChe = New QuyCheDiem(ID_he)
        End Sub

        ''' <summary>
        ''' Chains to the system constructor so the regulation is loaded before the student and
        ''' programme are set.
        ''' </summary>
        Public Sub New(ByVal ID_he As Integer, ByVal ID_sv As Integer, ByVal ID_dt As Integer)
            Me.New(ID_he)
            mID_sv = ID_sv
            mID_dt = ID_dt
        End Sub

        Public ReadOnly Property QuyChe As QuyCheDiem
            Get
                Return mQuyChe
            End Get
        End Property

        ''' <summary>The averages of the last transcript loaded.</summary>
        Public ReadOnly Property DiemTongKet As DiemTongKet
            Get
                Return mTongKet
            End Get
        End Property

        Public ReadOnly Property Don_vi_su_dung As String
            Get
                ' The system parameter is read on first use only and then kept for the life of the
                ' object.
                If mDon_vi_su_dung Is Nothing Then mDon_vi_su_dung = New GarviLin.BLL.Business.ThamSoHeThong_BLL().Doc_tham_so("Don_vi_su_dung")
                Return mDon_vi_su_dung
            End Get
        End Property

        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            ' A Nothing value is sent as DBNull, so the SQL sees NULL.
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' The best mark of each subject of the student in the programme within the scope, with
        ''' the attempts it took; DiemTongKet gets the averages of the scope and of all that passed.
        ''' </summary>
        Protected Function Bang_diem(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tot_nghiep As Boolean) As DataView
            ' Cancelled attempts (Huy=1) are joined out. DISTINCT ON (d.ID_diem), together with
            ' ORDER BY d.ID_diem, h.TBCHP DESC, keeps one row per mark record: its attempt with
            ' the highest TBCHP. So Lan_hoc, Hoc_ky and the other attempt fields in that row
            ' belong to the best attempt. TBCMH_lan1 is the earliest uncancelled attempt by
            ' (Lan_hoc, Lan_thi). So_lan_thi counts attempts including cancelled ones. Hoc_ky 0
            ' and Nam_hoc '' widen the filters to every term and year. Khong_tinh_TBCHT is set
            ' when any of its three flags is set.
            Dim dt As DataTable = UDB.SelectTable("SELECT DISTINCT ON (d.ID_diem) FALSE AS Chon, d.ID_diem, d.ID_sv, s.Ma_sv, s.Ho_ten, d.ID_dt, d.ID_mon, m.Ky_hieu, m.Ten_mon, m.Ten_tieng_anh, " & _
                "COALESCE(c.So_hoc_trinh, m.So_hoc_trinh) AS So_hoc_trinh, COALESCE(c.So_hoc_trinh, m.So_hoc_trinh) AS So_tin_chi, COALESCE(c.Ky_thu, 0) AS Ky_thu, COALESCE(c.Mon_tot_nghiep, 0) AS Mon_tot_nghiep, " & _
                "COALESCE(c.Mon_chung_chi, m.Mon_chung_chi, 0) AS Mon_chung_chi, GREATEST(COALESCE(c.Khong_tinh_TBCHT, 0), d.Khong_tinh_TBCHT, d.Huy_ket_qua) AS Khong_tinh_TBCHT, " & _
                "h.Lan_hoc, h.Lan_thi, h.Hoc_ky, h.Nam_hoc, h.TBCBP, h.Diem_thi, h.TBCHP, h.TBCHP AS TBCMH_max, " & _
                "(SELECT x.TBCHP FROM svDiemHocPhan x WHERE x.ID_diem=d.ID_diem AND COALESCE(x.Huy,0)=0 ORDER BY x.Lan_hoc, x.Lan_thi LIMIT 1) AS TBCMH_lan1, h.Diem_so, h.Diem_chu, h.Dat, d.Ghi_chu_hp AS Ghi_chu, " & _
                "(SELECT COUNT(*) FROM svDiemHocPhan x WHERE x.ID_diem=d.ID_diem) AS So_lan_thi, (SELECT MAX(x.Lan_hoc) FROM svDiemHocPhan x WHERE x.ID_diem=d.ID_diem) AS So_lan_hoc " & _
                "FROM svDiem d INNER JOIN svSinhVien s ON s.ID_sv=d.ID_sv INNER JOIN svDiemHocPhan h ON h.ID_diem=d.ID_diem AND COALESCE(h.Huy,0)=0 INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon " & _
                "LEFT JOIN svChuongTrinhDaoTaoChiTiet c ON c.ID_dt=d.ID_dt AND c.ID_mon=d.ID_mon " & _
                "WHERE d.ID_sv=@ID_sv AND (d.ID_dt=@ID_dt OR @ID_dt=0) AND (h.Hoc_ky=@Hoc_ky OR @Hoc_ky=0) AND (h.Nam_hoc=@Nam_hoc OR @Nam_hoc='') " & _
                "ORDER BY d.ID_diem, h.TBCHP DESC", P("@ID_sv", mID_sv), P("@ID_dt", mID_dt), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, "")))
            If Tot_nghiep AndAlso mQuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = 1 Then
                ' Rows are removed from the end backwards so the indices still to be visited do
                ' not shift.
                For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                    If CInt(dt.Rows(i)("Mon_chung_chi")) <> 0 Then dt.Rows.RemoveAt(i)
                Next
                dt.AcceptChanges()
            End If
            ' The averages come from DiemTongHop.Tinh_trung_binh as a keyed dictionary. The
            ' numbers go through invariant-culture text before Val, because Val reads only a dot
            ' as the decimal separator; "7.25" gives 7.25.
            Dim th As New DiemTongHop(mID_he, "")
            Dim kq As Dictionary(Of String, Object) = th.Tinh_trung_binh(dt.Select())
            mTongKet = New DiemTongKet
            mTongKet.TBCHT10 = Val(Convert.ToString(kq("TBCHT10"), Globalization.CultureInfo.InvariantCulture))
            mTongKet.TBCHT4 = Val(Convert.ToString(kq("TBCHT4"), Globalization.CultureInfo.InvariantCulture))
            mTongKet.Xep_loai10 = kq("Xep_loai10").ToString()
            mTongKet.Xep_loai4 = kq("Xep_loai4").ToString()
            mTongKet.Tong_so_hoc_trinh = CDbl(kq("Tong_so_tin_chi_dang_ky"))
            ' Accumulated: the passed subjects only.
            Dim dat As New List(Of DataRow)
            ' A subject counts as passed when the regulation accepts its best TBCHP. These rows
            ' feed the accumulated averages below.
            For Each r As DataRow In dt.Rows
                If mQuyChe.Dat(CDbl(r("TBCHP"))) Then dat.Add(r)
                ' More attempt rows than the highest study round means a re-sit exam. For example,
                ' one study round with two attempt rows gives 2 > 1. A highest study round above 1
                ' counts as a re-study instead.
                If CInt(r("So_lan_thi")) > CInt(r("So_lan_hoc")) Then mTongKet.Tong_so_mon_thi_lai += 1
                If CInt(r("So_lan_hoc")) > 1 Then mTongKet.Tong_so_mon_hoc_lai += 1
            Next
            Dim tl As Dictionary(Of String, Object) = th.Tinh_trung_binh(dat.ToArray())
            mTongKet.TBCHT4_tich_luy = Val(Convert.ToString(tl("TBCHT4"), Globalization.CultureInfo.InvariantCulture))
            mTongKet.TBCHT10_tich_luy = Val(Convert.ToString(tl("TBCHT10"), Globalization.CultureInfo.InvariantCulture))
            mTongKet.Tong_so_hoc_trinh_tich_luy = CDbl(tl("Tong_so_tin_chi_tich_luy"))
            ' The rank comes from the accumulated average, on the 10 or the 4 scale as the
            ' regulation chooses.
            mTongKet.Xep_hang = If(mQuyChe.Xep_loai_tot_nghiep_theo_thang_diem = 10, mQuyChe.Xep_loai(mTongKet.TBCHT10_tich_luy, 10), mQuyChe.Xep_loai(mTongKet.TBCHT4_tich_luy, 4))
            ' The sort is set on the table's own DefaultView, so the returned view and any other
            ' user of dt.DefaultView share it.
            dt.DefaultView.Sort = "Ky_thu, Nam_hoc, Hoc_ky, Ten_mon"
            Return dt.DefaultView
        End Function

        Public Function Load_BangDiemHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataView
            Return Bang_diem(Hoc_ky, Nam_hoc, False)
        End Function

        Public Function Load_BangDiemNamHoc(ByVal Nam_hoc As String) As DataView
            ' Hoc_ky 0 takes every term of the year.
            Return Bang_diem(0, Nam_hoc, False)
        End Function

        Public Function Load_BangDiemToanKhoa() As DataView
            ' Hoc_ky 0 and an empty year take every attempt in the programme.
            Return Bang_diem(0, "", False)
        End Function

        ''' <summary>The transcript for graduation (certificate subjects left out when the regulation says so).</summary>
        Public Function Load_BangDiemSinhVienTotNghiep() As DataView
            Return Bang_diem(0, "", True)
        End Function

        Public Function Load_BangDiemSinhVienTotNghiepNganh2() As DataView
            ' Makes the same call as the first-major transcript. Which programme is read depends
            ' only on the ID_dt given to the constructor.
            Return Bang_diem(0, "", True)
        End Function

        ''' <summary>Splits a transcript into two halves (two columns of a printed page).</summary>
        Public Sub TachBangDiem(ByVal dvBangDiem As DataView, ByVal dv1 As DataView, ByVal dv2 As DataView)
            ' The first half takes the extra row. With 7 rows, rows 0 to 3 go to dv1 and rows 4 to
            ' 6 go to dv2.
            Dim nua As Integer = CInt(Math.Ceiling(dvBangDiem.Count / 2.0))
            For Each dv As DataView In New DataView() {dv1, dv2}
                ' Columns are copied only into a target table that has none yet. A target that
                ' already has columns receives values only for the names it shares with the
                ' source.
                If dv.Table.Columns.Count = 0 Then
                    For Each c As DataColumn In dvBangDiem.Table.Columns
                        dv.Table.Columns.Add(c.ColumnName, c.DataType)
                    Next
                End If
            Next
            For i As Integer = 0 To dvBangDiem.Count - 1
                ' Rows are taken in the view's order, so the split follows the sort set by
                ' Bang_diem.
                Dim t As DataTable = If(i < nua, dv1.Table, dv2.Table)
                Dim r As DataRow = t.NewRow()
                For Each c As DataColumn In t.Columns
                    If dvBangDiem.Table.Columns.Contains(c.ColumnName) Then r(c.ColumnName) = dvBangDiem(i)(c.ColumnName)
                Next
                t.Rows.Add(r)
            Next
        End Sub

#Region "Parts of a mark, and what was deleted"
        Public Function BangDiemThanhPhan(ByVal ID_diem As Integer) As DataTable
            ' The mark parts, ordered by study round, test round, then the part's order within the
            ' subject.
            Return UDB.SelectTable("SELECT tp.*, t.Ky_hieu, t.Ten_thanh_phan FROM svDiemThanhPhan tp LEFT JOIN svThanhPhanMon t ON t.ID_thanh_phan=tp.ID_thanh_phan WHERE tp.ID_diem=@ID_diem ORDER BY tp.Lan_hoc, tp.Lan_kiem_tra, t.STT", P("@ID_diem", ID_diem))
        End Function

        Public Function BangDiemThi(ByVal ID_diem As Integer) As DataTable
            ' Each exam row gets its practical mark only when study round, exam round, term and
            ' year all match. Otherwise Diem_thuc_hanh is NULL.
            Return UDB.SelectTable("SELECT t.*, h.Diem_thuc_hanh FROM svDiemThi t LEFT JOIN svDiemThucHanh h ON h.ID_diem=t.ID_diem AND h.Lan_thi=t.Lan_thi AND h.Lan_hoc=t.Lan_hoc AND h.Hoc_ky=t.Hoc_ky AND h.Nam_hoc=t.Nam_hoc WHERE t.ID_diem=@ID_diem ORDER BY t.Lan_hoc, t.Lan_thi", P("@ID_diem", ID_diem))
        End Function

        Public Function BangDiemThanhPhanXoa(ByVal ID_diem As Integer) As DataTable
            ' Deleted parts are read from the svDiemLog deletion entries, oldest first.
            Return UDB.SelectTable("SELECT l.*, t.Ky_hieu, t.Ten_thanh_phan FROM svDiemLog l LEFT JOIN svThanhPhanMon t ON t.ID_thanh_phan=l.ID_thanh_phan WHERE l.ID_diem=@ID_diem AND l.Loai='ThanhPhan' AND l.Hanh_dong='Xoa' ORDER BY l.Thoi_gian", P("@ID_diem", ID_diem))
        End Function

        Public Function BangDiemThiXoa(ByVal ID_diem As Integer) As DataTable
            Return UDB.SelectTable("SELECT * FROM svDiemLog WHERE ID_diem=@ID_diem AND Loai='Thi' AND Hanh_dong='Xoa' ORDER BY Thoi_gian", P("@ID_diem", ID_diem))
        End Function

        ''' <summary>The student's cancelled improvement attempts (Huy), which Diem_CaiThien_KhoiPhuc restores.</summary>
        Public Function BangDiemSinhVienXoa(ByVal ID_sv As Integer, ByVal ID_dt As Integer) As DataTable
            ' Only cancelled attempts (Huy=1) are listed. An ID_dt of 0 covers every programme of
            ' the student.
            Return UDB.SelectTable("SELECT FALSE AS Chon, h.ID_diem, d.ID_mon, m.Ky_hieu, m.Ten_mon, h.Lan_hoc, h.Lan_thi, h.Hoc_ky, h.Nam_hoc, h.TBCBP, h.Diem_thi, h.TBCHP, h.Diem_so, h.Diem_chu " & _
                "FROM svDiemHocPhan h INNER JOIN svDiem d ON d.ID_diem=h.ID_diem INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon WHERE d.ID_sv=@ID_sv AND (d.ID_dt=@ID_dt OR @ID_dt=0) AND h.Huy=1 " & _
                "ORDER BY m.Ten_mon, h.Lan_hoc, h.Lan_thi", P("@ID_sv", ID_sv), P("@ID_dt", ID_dt))
        End Function
#End Region

#Region "Improvements and programmes"
        ''' <summary>Drops the improvement attempts (after the first pass) from the subject mark.</summary>
        Public Function Diem_CaiThien_Xoa(ByVal ID_diem As Integer) As Integer
            ' The row comparison cancels every attempt that comes after the first passing one in
            ' (Lan_hoc, Lan_thi) order. With attempts (1,1) failed, (1,2) passed and (2,1), only
            ' (2,1) is cancelled. If no attempt passed, the subquery is NULL, the comparison is
            ' never true, and nothing changes.
            Dim n As Integer = UDB.Execute("UPDATE svDiemHocPhan h SET Huy=1 WHERE h.ID_diem=@ID_diem AND (h.Lan_hoc, h.Lan_thi) > " & _
                "(SELECT x.Lan_hoc, x.Lan_thi FROM svDiemHocPhan x WHERE x.ID_diem=@ID_diem AND x.Dat=1 ORDER BY x.Lan_hoc, x.Lan_thi LIMIT 1)", P("@ID_diem", ID_diem))
            ' Called after the update on the same record, before the count is returned.
            DiemMonHoc.Cap_nhat_diem_tong_ket(ID_diem)
            Return n
        End Function

        Public Function Diem_CaiThien_KhoiPhuc(ByVal ID_diem As Integer) As Integer
            ' Restores every cancelled attempt of the record, not only those cancelled by
            ' Diem_CaiThien_Xoa.
            Dim n As Integer = UDB.Execute("UPDATE svDiemHocPhan SET Huy=0 WHERE ID_diem=@ID_diem AND Huy=1", P("@ID_diem", ID_diem))
            DiemMonHoc.Cap_nhat_diem_tong_ket(ID_diem)
            Return n
        End Function

        ''' <summary>Moves a mark to the student's first programme (his class's).</summary>
        Public Function Diem_CapNhat_IDDT_Nganh1(ByVal ID_diem As Integer) As Integer
            ' Nothing moves when the class has no programme (ID_dt not above 0). The call then
            ' returns 0.
            Return UDB.Execute("UPDATE svDiem d SET ID_dt=l.ID_dt FROM svSinhVien s INNER JOIN svLop l ON l.ID_lop=s.ID_lop WHERE s.ID_sv=d.ID_sv AND d.ID_diem=@ID_diem AND l.ID_dt>0", P("@ID_diem", ID_diem))
        End Function

        ''' <summary>Moves a mark to the student's second-major programme.</summary>
        Public Function Diem_CapNhat_IDDT_Nganh2(ByVal ID_diem As Integer) As Integer
            ' Moves the mark only when the student has a second-major row with a programme above
            ' 0.
            Return UDB.Execute("UPDATE svDiem d SET ID_dt=n.ID_dt2 FROM svDanhSachNganh2 n WHERE n.ID_sv=d.ID_sv AND d.ID_diem=@ID_diem AND n.ID_dt2>0", P("@ID_diem", ID_diem))
        End Function

        ''' <summary>
        ''' A student back from a break in a new class: his marks move to the programme of the new
        ''' class where it holds the subject. Returns the marks moved.
        ''' </summary>
        Public Function Transfer_From_NamHocCu_To_NamHocMoi_SinhVienHocTiep(ByVal ID_sv As Integer, ByVal UserName As String) As Integer
            ' A mark moves only if the new class's programme lists the subject and the student has
            ' no record of that subject there yet. This keeps one record per student, subject and
            ' programme. UserName is stamped on each moved record.
            Return UDB.Execute("UPDATE svDiem d SET ID_dt=l.ID_dt, UserName=@UserName FROM svSinhVien s INNER JOIN svLop l ON l.ID_lop=s.ID_lop " & _
                "WHERE s.ID_sv=d.ID_sv AND d.ID_sv=@ID_sv AND d.ID_dt<>l.ID_dt AND EXISTS (SELECT 1 FROM svChuongTrinhDaoTaoChiTiet c WHERE c.ID_dt=l.ID_dt AND c.ID_mon=d.ID_mon) " & _
                "AND NOT EXISTS (SELECT 1 FROM svDiem x WHERE x.ID_sv=d.ID_sv AND x.ID_mon=d.ID_mon AND x.ID_dt=l.ID_dt)", P("@ID_sv", ID_sv), P("@UserName", UserName))
        End Function

        ''' <summary>Copies a mark record with all its parts to another programme / subject.</summary>
        Protected Shared Function Sao_chep(ByVal ID_diem As Integer, ByVal ID_dt2 As Integer, ByVal ID_mon2 As Integer, ByVal UserName As String) As Integer
            ' The NOT EXISTS guard skips the insert when the student already has the subject in
            ' the target programme. RETURNING then yields nothing and the function returns 0. The
            ' CASTs give the parameters the integer type the columns need.
            Dim o As Object = UDB.ExecuteScalar("INSERT INTO svDiem (ID_sv, ID_mon, ID_dt, Hoc_ky, Nam_hoc, Hoc_lai, ID_dv, TBCHP, Diem_so, Diem_chu, Dat, UserName) " & _
                "SELECT ID_sv, CAST(@ID_mon2 AS integer), CAST(@ID_dt2 AS integer), Hoc_ky, Nam_hoc, Hoc_lai, ID_dv, TBCHP, Diem_so, Diem_chu, Dat, @UserName FROM svDiem d WHERE ID_diem=@ID_diem " & _
                "AND NOT EXISTS (SELECT 1 FROM svDiem x WHERE x.ID_sv=d.ID_sv AND x.ID_mon=CAST(@ID_mon2 AS integer) AND x.ID_dt=CAST(@ID_dt2 AS integer)) RETURNING ID_diem", _
                P("@ID_diem", ID_diem), P("@ID_dt2", ID_dt2), P("@ID_mon2", ID_mon2), P("@UserName", UserName))
            If o Is Nothing OrElse IsDBNull(o) Then Return 0
            For Each t As String In New String() {"svDiemThanhPhan", "svDiemDanh", "svDiemThi", "svDiemThucHanh", "svDiemHocPhan"}
                ' The child tables' columns are read from information_schema, so every column
                ' except id_diem is copied without being listed. The table names are lowered
                ' because PostgreSQL stores unquoted names in lower case.
                Dim cols As DataTable = UDB.SelectTable("SELECT column_name FROM information_schema.columns WHERE table_name=lower(@t) AND column_name<>'id_diem'", P("@t", t))
                Dim ds As New List(Of String)
                For Each c As DataRow In cols.Rows
                    ds.Add(c(0).ToString())
                Next
                UDB.Execute("INSERT INTO " & t & " (id_diem, " & String.Join(", ", ds.ToArray()) & ") SELECT CAST(@ID_moi AS integer), " & String.Join(", ", ds.ToArray()) & " FROM " & t & " WHERE id_diem=@ID_diem", _
                    P("@ID_moi", CInt(o)), P("@ID_diem", ID_diem))
            Next
            ' Returns 1 per copied record, so callers can sum the results into a count.
            Return 1
        End Function

        ''' <summary>Copies the student's marks of the subjects the second programme shares with the first.</summary>
        Public Function Transfer_From_Training1_To_Training2(ByVal ID_sv As Integer, ByVal ID_dt As Integer, ByVal ID_dt2 As Integer, ByVal UserName As String) As Integer
            ' Only subjects listed in both the source programme and ID_dt2 are copied. Sao_chep
            ' skips any that already exist there.
            Dim dt As DataTable = UDB.SelectTable("SELECT d.ID_diem, d.ID_mon FROM svDiem d WHERE d.ID_sv=@ID_sv AND d.ID_dt=@ID_dt AND EXISTS (SELECT 1 FROM svChuongTrinhDaoTaoChiTiet c WHERE c.ID_dt=@ID_dt2 AND c.ID_mon=d.ID_mon)", _
                P("@ID_sv", ID_sv), P("@ID_dt", ID_dt), P("@ID_dt2", ID_dt2))
            Dim n As Integer = 0
            For Each r As DataRow In dt.Rows
                n += Sao_chep(CInt(r("ID_diem")), ID_dt2, CInt(r("ID_mon")), UserName)
            Next
            Return n
        End Function

        ''' <summary>Also through the subject map of the second programme (svChuongTrinhDaoTaoMonAnhXa).</summary>
        Public Function Transfer_From_Training1_To_Training2_AnhXa(ByVal ID_sv As Integer, ByVal ID_dt As Integer, ByVal ID_dt2 As Integer, ByVal UserName As String) As Integer
            ' The direct copy runs first, then the mapped copy. If both paths reach the same
            ' target subject, Sao_chep's existence check stops the second copy.
            Dim n As Integer = Transfer_From_Training1_To_Training2(ID_sv, ID_dt, ID_dt2, UserName)
            ' Each mapping row turns a subject of the source programme into its ID_mon2 in ID_dt2.
            ' The mark is copied under that new subject.
            Dim dt As DataTable = UDB.SelectTable("SELECT d.ID_diem, a.ID_mon2 AS ID_mon FROM svDiem d INNER JOIN svChuongTrinhDaoTaoMonAnhXa a ON a.ID_dt1=d.ID_dt AND a.ID_mon1=d.ID_mon AND a.ID_dt2=@ID_dt2 WHERE d.ID_sv=@ID_sv AND d.ID_dt=@ID_dt", _
                P("@ID_sv", ID_sv), P("@ID_dt", ID_dt), P("@ID_dt2", ID_dt2))
            For Each r As DataRow In dt.Rows
                n += Sao_chep(CInt(r("ID_diem")), ID_dt2, CInt(r("ID_mon")), UserName)
            Next
            Return n
        End Function

        Public Function Transfer_From_Training1_To_Training2_AnhXa_BELDERIO(ByVal ID_sv As Integer, ByVal ID_dt As Integer, ByVal ID_dt2 As Integer, ByVal UserName As String) As Integer
            ' Gives the same result as the mapped transfer.
            Return Transfer_From_Training1_To_Training2_AnhXa(ID_sv, ID_dt, ID_dt2, UserName)
        End Function
#End Region
    End Class
End Namespace
