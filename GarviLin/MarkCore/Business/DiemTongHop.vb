Imports System.Data.SqlClient
Imports System.Globalization
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>
    ''' Summaries of the students of a class selection over a term, a year or the whole course:
    ''' per student the credit-weighted averages of the subject marks on the 10 and 4 scales, their
    ''' classification, the failed subjects and credits (stored in svTongHopDiem), and a grid of
    ''' one column per subject ("M" ID_mon "_" credits).
    ''' </summary>
    Partial Public Class DiemTongHop
        Protected mID_he As Integer
        ''' <summary>
        ''' Written to Nguoi_tong_hop of each stored summary. It is empty when the object is built
        ''' without a user.
        ''' </summary>
        Protected mUserName As String = ""
        Protected mQuyChe As QuyCheDiem
        ''' <summary>
        ''' Rebuilt by each Bang_tong_hop call, so it describes only the grid built last.
        ''' </summary>
        Protected mMonHoc As New ChuongTrinhDaoTaoChiTietList
        ''' <summary>
        ''' The same subjects as rows (ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh, Ky_thu, Ma_cot),
        ''' where Ma_cot names the grid column of the subject.
        ''' </summary>
        Protected mdtMonHoc As New DataTable
        ''' <summary>
        ''' Filled once by the ID_he constructor, with every component checked. The parameterless
        ''' constructor leaves it empty.
        ''' </summary>
        Protected mThanhPhan As New ThanhPhanDiemList
        Protected mDon_vi_su_dung As String
        Protected mStart As DateTime = DateTime.Now
        Protected mSeconds_Database As Double

        Public Sub New()
            mQuyChe = New QuyCheDiem()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal UserName As String)
            mID_he = ID_he
            mUserName = UserName
            mQuyChe = New QuyCheDiem(ID_he)
            ' Components come in STT order, with ID_thanh_phan breaking ties.
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM svThanhPhanMon ORDER BY STT, ID_thanh_phan")
            For Each r As DataRow In dt.Rows
                Dim o As New ThanhPhanDiem
                o.ID_thanh_phan = CInt(r("ID_thanh_phan"))
                o.Ky_hieu = r("Ky_hieu").ToString()
                o.Ten_thanh_phan = r("Ten_thanh_phan").ToString()
                ' Ty_le is read as invariant text and parsed with Val, so the decimal point does
                ' not depend on the current culture. A null rate reads as an empty string and
                ' becomes 0.
                o.Ty_le = Val(Convert.ToString(r("Ty_le"), CultureInfo.InvariantCulture))
                o.Checked = True
                mThanhPhan.Add(o)
            Next
        End Sub

#Region "Properties"
        Public ReadOnly Property QuyChe As QuyCheDiem
            Get
                Return mQuyChe
            End Get
        End Property

        ''' <summary>The subjects of the last loaded summary, in programme order.</summary>
        Public ReadOnly Property MonHoc As ChuongTrinhDaoTaoChiTietList
            Get
                Return mMonHoc
            End Get
        End Property

        Public ReadOnly Property DanhSachMonHoc As DataTable
            Get
                Return mdtMonHoc
            End Get
        End Property

        Public ReadOnly Property ThanhPhanDiem As ThanhPhanDiemList
            Get
                Return mThanhPhan
            End Get
        End Property

        Public ReadOnly Property Don_vi_su_dung As String
            Get
                ' Read on first use and kept for later calls.
                If mDon_vi_su_dung Is Nothing Then mDon_vi_su_dung = New GarviLin.BLL.Business.ThamSoHeThong_BLL().Doc_tham_so("Don_vi_su_dung")
                Return mDon_vi_su_dung
            End Get
        End Property

        Public ReadOnly Property TotalSeconds As Double
            Get
                ' Counts from construction, not from the last call.
                Return Math.Round((DateTime.Now - mStart).TotalSeconds, 2)
            End Get
        End Property

        Public ReadOnly Property TotalSeconds_Database As Double
            Get
                Return Math.Round(mSeconds_Database, 2)
            End Get
        End Property

        Public ReadOnly Property TotalSeconds_Process As Double
            Get
                Return Math.Max(0, TotalSeconds - TotalSeconds_Database)
            End Get
        End Property
#End Region

#Region "Reading the marks"
        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            ' A Nothing value is sent as DBNull, so the parameter reaches the database as NULL.
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' Every read goes through here so that its time adds to mSeconds_Database. The UDB.Execute
        ''' writes in Tong_hop are not timed.
        ''' </summary>
        Protected Function Query(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As DataTable
            Dim t As DateTime = DateTime.Now
            Dim dt As DataTable = UDB.SelectTable(SQL, Params)
            mSeconds_Database += (DateTime.Now - t).TotalSeconds
            Return dt
        End Function

        ''' <summary>The name sort key (given name first) and the given name and the rest apart.</summary>
        Protected Const Ho_ten_order As String = "regexp_replace(sv.Ho_ten, '^.* ', '') || ' ' || sv.Ho_ten AS Hoten_Order, regexp_replace(sv.Ho_ten, '^.* ', '') AS Ten, regexp_replace(sv.Ho_ten, ' ?[^ ]*$', '') AS Ho_dem"

        ''' <summary>The students of the selection; for a second major, those of the programmes dsID_dt.</summary>
        Public Function SinhVien(ByVal objLop As Lop, ByVal Nganh2 As Boolean) As DataTable
            ' For a second major, students are found through their marks in any programme of the
            ' comma list dsID_dt. A missing list becomes "0" so the array still parses. DISTINCT
            ' covers d.ID_dt too, so a student with marks in two listed programmes appears once
            ' per programme.
            If Nganh2 Then
                Return Query("SELECT DISTINCT s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, '' AS Noi_sinh, l.ID_lop, l.Ten_lop, d.ID_dt, " & Ho_ten_order.Replace("sv.", "s.") & " FROM svDiem d INNER JOIN svSinhVien s ON s.ID_sv=d.ID_sv " & _
                    "LEFT JOIN svLop l ON l.ID_lop=s.ID_lop WHERE d.ID_dt = ANY(string_to_array(@dsID_dt, ',')::int[]) ORDER BY s.Ma_sv", P("@dsID_dt", If(objLop.dsID_dt, "0")))
            End If
            ' Otherwise the students come from the class selection query shared with DiemMonHoc,
            ' ordered by student code.
            Return Query("SELECT sv.*, '' AS Noi_sinh, " & Ho_ten_order & " FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv ORDER BY sv.Ma_sv", DiemMonHoc.P_Lop(objLop))
        End Function

        ''' <summary>
        ''' The best subject mark of each student and subject in the scope: a term (Hoc_ky &gt; 0),
        ''' a year (Nam_hoc) or everything; Lan_dau only the first study and exam attempt.
        ''' </summary>
        Public Function DiemHocPhan(ByVal dtSV As DataTable, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Lan_dau As Boolean, ByVal Hoc_lai As Boolean, ByVal Nganh2_dsID_dt As String) As DataTable
            Dim ds As New List(Of String)
            ' The seed "0" keeps the id list from being empty when dtSV has no rows.
            ds.Add("0")
            For Each r As DataRow In dtSV.Rows
                ds.Add(r("ID_sv").ToString())
            Next
            ' DISTINCT ON (ID_diem) with ORDER BY ID_diem, TBCHP DESC keeps, for each mark record,
            ' the attempt with the highest TBCHP among those the filters allow. Hoc_ky 0, an empty
            ' Nam_hoc and an empty dsID_dt each switch their filter off. Without Hoc_lai, a term
            ' scope keeps only first-study attempts, while year and course scopes keep retakes
            ' anyway. Credits and flags come from the programme detail, falling back to the
            ' subject. Khong_tinh_TBCHT becomes nonzero if any of the three flags is set.
            Return Query("SELECT DISTINCT ON (d.ID_diem) d.ID_diem, d.ID_sv, d.ID_mon, d.ID_dt, m.Ky_hieu, m.Ten_mon, COALESCE(c.So_hoc_trinh, m.So_hoc_trinh) AS So_hoc_trinh, " & _
                "COALESCE(c.Ky_thu, 0) AS Ky_thu, COALESCE(c.Mon_tot_nghiep, 0) AS Mon_tot_nghiep, COALESCE(c.Mon_chung_chi, m.Mon_chung_chi, 0) AS Mon_chung_chi, " & _
                "GREATEST(COALESCE(c.Khong_tinh_TBCHT, 0), d.Khong_tinh_TBCHT, d.Huy_ket_qua) AS Khong_tinh_TBCHT, h.Lan_hoc, h.Lan_thi, h.Hoc_ky, h.Nam_hoc, h.TBCBP, h.Diem_thi, h.TBCHP, h.Diem_so, h.Diem_chu " & _
                "FROM svDiem d INNER JOIN svDiemHocPhan h ON h.ID_diem=d.ID_diem AND h.Huy=0 INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon " & _
                "LEFT JOIN svChuongTrinhDaoTaoChiTiet c ON c.ID_dt=d.ID_dt AND c.ID_mon=d.ID_mon " & _
                "WHERE d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) AND (h.Hoc_ky=@Hoc_ky OR @Hoc_ky=0) AND (h.Nam_hoc=@Nam_hoc OR @Nam_hoc='') " & _
                "AND (@Lan_dau=0 OR (h.Lan_hoc=1 AND h.Lan_thi=1)) AND (@Hoc_lai=1 OR h.Lan_hoc=1 OR @Hoc_ky=0) " & _
                "AND (d.ID_dt = ANY(string_to_array(@dsID_dt, ',')::int[]) OR @dsID_dt='') " & _
                "ORDER BY d.ID_diem, h.TBCHP DESC", P("@dsID_sv", String.Join(",", ds.ToArray())), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, "")), _
                P("@Lan_dau", If(Lan_dau, 1, 0)), P("@Hoc_lai", If(Hoc_lai, 1, 0)), P("@dsID_dt", If(Nganh2_dsID_dt, "")))
        End Function
#End Region

#Region "The rules"
        ''' <summary>
        ''' The averages of one student's subject marks: weighted by credits, on the 10 and 4
        ''' scales, rounded by TBCHT_tot_nghiep_lam_tron, leaving out subjects not counted
        ''' (Khong_tinh_TBCHT) and, when the regulation says so, certificate subjects; failed
        ''' subjects are those below Diem_hoc_phan_dat.
        ''' </summary>
        Public Function Tinh_trung_binh(ByVal Diem() As DataRow) As Dictionary(Of String, Object)
            Dim kq As New Dictionary(Of String, Object)
            Dim tc As Double = 0, tong10 As Double = 0, tong4 As Double = 0, tc_no As Double = 0, mon_no As Integer = 0, tc_dat As Double = 0
            For Each r As DataRow In Diem
                ' Subjects not counted are skipped entirely, so they add neither credits nor
                ' failures.
                If CInt(r("Khong_tinh_TBCHT")) <> 0 Then Continue For
                ' Certificate subjects are dropped only when the regulation flag equals 1.
                If CInt(r("Mon_chung_chi")) <> 0 AndAlso mQuyChe.Khong_in_mon_chung_chi_bang_diem_tot_nghiep = 1 Then Continue For
                Dim so_tc As Double = CDbl(r("So_hoc_trinh"))
                Dim d As Double = CDbl(r("TBCHP"))
                ' Example: 3 credits at 8.0 (3.5 on the 4 scale) and 2 credits at 6.0 (2.0) give
                ' tc 5, tong10 36 and tong4 14.5, hence averages of 7.2 and 2.9 before Lam_tron.
                tc += so_tc
                tong10 += d * so_tc
                ' The 4-scale mark is parsed from invariant text. A null mark adds 0 but its
                ' credits still count in tc.
                tong4 += Val(Convert.ToString(r("Diem_so"), CultureInfo.InvariantCulture)) * so_tc
                ' Dat decides pass or fail on the 10-scale mark, so tc_dat plus tc_no always
                ' equals tc.
                If mQuyChe.Dat(d) Then
                    tc_dat += so_tc
                Else
                    tc_no += so_tc
                    mon_no += 1
                End If
            Next
            Dim lam_tron As Integer = mQuyChe.TBCHT_tot_nghiep_lam_tron
            ' With no counted credits, the averages are NULL and the classifications empty instead
            ' of a division by zero, while the counts stay at 0.
            If tc > 0 Then
                kq("TBCHT10") = QuyCheDiem.Lam_tron(tong10 / tc, lam_tron)
                kq("TBCHT4") = QuyCheDiem.Lam_tron(tong4 / tc, lam_tron)
                kq("Xep_loai10") = mQuyChe.Xep_loai(CDbl(kq("TBCHT10")), 10)
                kq("Xep_loai4") = mQuyChe.Xep_loai(CDbl(kq("TBCHT4")), 4)
            Else
                kq("TBCHT10") = DBNull.Value
                kq("TBCHT4") = DBNull.Value
                kq("Xep_loai10") = ""
                kq("Xep_loai4") = ""
            End If
            kq("So_mon_no") = mon_no
            kq("So_tin_chi_no") = tc_no
            kq("Tong_so_tin_chi_dang_ky") = tc
            kq("Tong_so_tin_chi_tich_luy") = tc_dat
            Return kq
        End Function

        ''' <summary>Computes and stores the summary of each student of the selection in the scope.</summary>
        Protected Sub Tong_hop(ByVal Loai As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Lan_dau As Boolean, ByVal Hoc_lai As Boolean, ByVal Nganh2 As Boolean)
            Dim dtSV As DataTable = SinhVien(objLop, Nganh2)
            ' For a second major the marks are limited to the programmes in dsID_dt.
            Dim dtDiem As DataTable = DiemHocPhan(dtSV, Hoc_ky, Nam_hoc, Lan_dau, Hoc_lai, If(Nganh2, objLop.dsID_dt, ""))
            For Each sv As DataRow In dtSV.Rows
                ' For a main programme only marks of the student's own ID_dt count, and Val turns
                ' a null ID_dt into 0. For a second major the programme is ignored, so each row of
                ' the same student yields the same figures.
                Dim kq As Dictionary(Of String, Object) = Tinh_trung_binh(dtDiem.Select("ID_sv=" & sv("ID_sv").ToString() & If(Nganh2, "", " AND ID_dt=" & Val(sv("ID_dt").ToString()))))
                ' Delete then insert replaces any earlier summary with the same student, kind,
                ' term and year, so running a summary again overwrites it. This is the key that
                ' DiemThongke and Bang_tong_hop read back.
                UDB.Execute("DELETE FROM svTongHopDiem WHERE ID_sv=@ID_sv AND Loai=@Loai AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                    P("@ID_sv", sv("ID_sv")), P("@Loai", Loai), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, "")))
                ' The date comes from the database clock.
                UDB.Execute("INSERT INTO svTongHopDiem (ID_sv, Loai, Hoc_ky, Nam_hoc, TBCHT10, TBCHT4, Xep_loai10, Xep_loai4, So_mon_no, So_tin_chi_no, Tong_so_tin_chi_dang_ky, Tong_so_tin_chi_tich_luy, Ngay_tong_hop, Nguoi_tong_hop) " & _
                    "VALUES (@ID_sv, @Loai, @Hoc_ky, @Nam_hoc, @TBCHT10, @TBCHT4, @Xep_loai10, @Xep_loai4, @So_mon_no, @So_tin_chi_no, @Tong_tc, @Tong_tc_tl, now(), @UserName)", _
                    P("@ID_sv", sv("ID_sv")), P("@Loai", Loai), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, "")), P("@TBCHT10", kq("TBCHT10")), P("@TBCHT4", kq("TBCHT4")), _
                    P("@Xep_loai10", kq("Xep_loai10")), P("@Xep_loai4", kq("Xep_loai4")), P("@So_mon_no", kq("So_mon_no")), P("@So_tin_chi_no", kq("So_tin_chi_no")), _
                    P("@Tong_tc", kq("Tong_so_tin_chi_dang_ky")), P("@Tong_tc_tl", kq("Tong_so_tin_chi_tich_luy")), P("@UserName", mUserName))
            Next
        End Sub

        ''' <summary>
        ''' The grid of a summary: students, one column per subject holding its mark on the scale
        ''' asked (0: 10, 1: 4, 2: letter, 3: all three), and the stored summary columns.
        ''' </summary>
        Protected Function Bang_tong_hop(ByVal Loai As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Thang_diem As Integer, ByVal Lan_dau As Boolean, ByVal Hoc_lai As Boolean, ByVal Hien_thi_khong_tinh As Boolean, ByVal Nganh2 As Boolean) As DataTable
            Dim dtSV As DataTable = SinhVien(objLop, Nganh2)
            Dim dtDiem As DataTable = DiemHocPhan(dtSV, Hoc_ky, Nam_hoc, Lan_dau, Hoc_lai, If(Nganh2, objLop.dsID_dt, ""))
            ' A main programme's figures count its own marks only, not a second major's.
            If Not Nganh2 Then
                For Each sv As DataRow In dtSV.Rows
                    For Each r As DataRow In dtDiem.Select("ID_sv=" & sv("ID_sv").ToString() & " AND ID_dt<>" & Val(sv("ID_dt").ToString()))
                        r.Delete()
                    Next
                Next
                ' AcceptChanges drops the deleted rows from the table altogether.
                dtDiem.AcceptChanges()
            End If
            mMonHoc = New ChuongTrinhDaoTaoChiTietList
            mdtMonHoc = New DataTable
            ' ID_mon and Ky_thu are integers, So_hoc_trinh is a double and the rest are strings.
            For Each c As String In New String() {"ID_mon", "Ky_hieu", "Ten_mon", "So_hoc_trinh", "Ky_thu", "Ma_cot"}
                mdtMonHoc.Columns.Add(c, If(c = "ID_mon" OrElse c = "Ky_thu", GetType(Integer), If(c = "So_hoc_trinh", GetType(Double), GetType(String))))
            Next
            ' Working on a copy leaves dtSV without the added columns.
            Dim dt As DataTable = dtSV.Copy()
            ' Subjects are visited by term number, then name, and the first occurrence creates the
            ' column, which fixes the column order.
            Dim dv As New DataView(dtDiem, "", "Ky_thu, Ten_mon", DataViewRowState.CurrentRows)
            For Each r As DataRowView In dv
                If Not Hien_thi_khong_tinh AndAlso CInt(r("Khong_tinh_TBCHT")) <> 0 Then Continue For
                Dim so_tc As Double = CDbl(r("So_hoc_trinh"))
                ' The key separates the same subject taught with different credit counts. The
                ' credits are formatted in the current culture, with comma or point turned into
                ' "_": ID_mon 12 at 2.5 credits gives "M12_2_5", and at 3 credits gives "M12_3".
                Dim ma As String = "M" & r("ID_mon").ToString() & "_" & so_tc.ToString().Replace(",", "_").Replace(".", "_")
                If Not dt.Columns.Contains(ma) Then
                    dt.Columns.Add(ma, GetType(String))
                    Dim o As New ChuongTrinhDaoTaoChiTiet
                    o.ID_mon = CInt(r("ID_mon")) : o.Ky_hieu = r("Ky_hieu").ToString() : o.Ten_mon = r("Ten_mon").ToString()
                    ' The flags come from the first mark row seen for this column.
                    o.So_hoc_trinh = so_tc : o.Ky_thu = CInt(r("Ky_thu")) : o.Khong_tinh_TBCHT = CInt(r("Khong_tinh_TBCHT")) <> 0
                    o.Mon_tot_nghiep = CInt(r("Mon_tot_nghiep")) <> 0
                    mMonHoc.Add(o)
                    mdtMonHoc.Rows.Add(o.ID_mon, o.Ky_hieu, o.Ten_mon, o.So_hoc_trinh, o.Ky_thu, ma)
                End If
            Next
            ' These stored summary columns are filled from svTongHopDiem or, failing that, from
            ' the figures computed below.
            For Each c As String In New String() {"TBCHT10", "TBCHT4", "So_tin_chi_no", "Tong_so_tin_chi_dang_ky", "Tong_so_tin_chi_tich_luy"}
                dt.Columns.Add(c, GetType(Double))
            Next
            dt.Columns.Add("So_mon_no", GetType(Integer))
            For Each c As String In New String() {"Xep_loai10", "Xep_loai4", "Nguoi_tong_hop", "Ghi_chu"}
                dt.Columns.Add(c, GetType(String))
            Next
            dt.Columns.Add("Ngay_tong_hop", GetType(DateTime))
            ' What the student has accumulated (passed subjects) and his rank by accumulated credits.
            For Each c As String In New String() {"TBCHT10_tich_luy", "TBCHT4_tich_luy", "Tong_so_hoc_trinh_tich_luy", "Tong_so_hoc_trinh_thi_lai", "Tong_so_hoc_trinh_hoc_lai"}
                dt.Columns.Add(c, GetType(Double))
            Next
            For Each c As String In New String() {"Xep_loai_tich_luy10", "Xep_loai_tich_luy4", "Xep_hang", "Nam_dao_tao", "Gioi_tinh"}
                dt.Columns.Add(c, GetType(String))
            Next
            ' The rest of what the summary grids show: the whole programme, bonus points, the student's details.
            For Each c As String In New String() {"Tong_so_hoc_trinh", "TBCHT10_toan_khoa", "TBCHTTK", "So_HT_no", "So_hoc_trinh_diem_duoi5", "Diem_thuong", "Diem_thuong_toan_khoa"}
                dt.Columns.Add(c, GetType(Double))
            Next
            For Each c As String In New String() {"Ly_do_thuong", "Noi_dung_diem_thuong", "Dan_toc", "Quoc_tich", "Noi_sinh_day_du"}
                dt.Columns.Add(c, GetType(String))
            Next
            ' Bonus points, rank bands and stored summaries are each read once and then filtered
            ' in memory for each student.
            Dim dtThuong As DataTable = Query("SELECT * FROM svDiemThuongToanKhoa")
            Dim dtXH As DataTable = Query("SELECT * FROM svXepHangNamDaoTao")
            ' Uses the same scope key that Tong_hop writes.
            Dim dtTH As DataTable = Query("SELECT * FROM svTongHopDiem WHERE Loai=@Loai AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", P("@Loai", Loai), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, "")))
            For Each sv As DataRow In dt.Rows
                For Each r As DataRow In dtDiem.Select("ID_sv=" & sv("ID_sv").ToString())
                    ' Rebuilds the column key exactly as when the columns were made. Marks of
                    ' hidden subjects find no column and are skipped.
                    Dim ma As String = "M" & r("ID_mon").ToString() & "_" & CDbl(r("So_hoc_trinh")).ToString().Replace(",", "_").Replace(".", "_")
                    If Not dt.Columns.Contains(ma) Then Continue For
                    ' Ten-scale text with one decimal in invariant form: 6.5 gives "6.5" and 7
                    ' gives "7.0".
                    Dim d10 As String = CDbl(r("TBCHP")).ToString("0.0", CultureInfo.InvariantCulture)
                    ' Thang_diem 1 shows the 4 scale, 2 the letter, 3 all three as "10-scale |
                    ' 4-scale | letter", and any other value the 10 scale.
                    Select Case Thang_diem
                        Case 1 : sv(ma) = Val(Convert.ToString(r("Diem_so"), CultureInfo.InvariantCulture)).ToString("0.0", CultureInfo.InvariantCulture)
                        Case 2 : sv(ma) = r("Diem_chu").ToString()
                        Case 3 : sv(ma) = d10 & " | " & Val(Convert.ToString(r("Diem_so"), CultureInfo.InvariantCulture)).ToString("0.0", CultureInfo.InvariantCulture) & " | " & r("Diem_chu").ToString()
                        Case Else : sv(ma) = d10
                    End Select
                Next
                ' These loops cover all the student's rows, including subjects not counted, though
                ' Tinh_trung_binh still skips those.
                Dim dat As New List(Of DataRow)
                Dim tc_thi_lai As Double = 0, tc_hoc_lai As Double = 0
                For Each r As DataRow In dtDiem.Select("ID_sv=" & sv("ID_sv").ToString())
                    If mQuyChe.Dat(CDbl(r("TBCHP"))) Then dat.Add(r)
                    ' A re-study counts only as hoc_lai, even if the exam was also retaken. A
                    ' re-exam counts as thi_lai only on a first study.
                    If CInt(r("Lan_hoc")) > 1 Then
                        tc_hoc_lai += CDbl(r("So_hoc_trinh"))
                    ElseIf CInt(r("Lan_thi")) > 1 Then
                        tc_thi_lai += CDbl(r("So_hoc_trinh"))
                    End If
                Next
                ' Accumulated figures average the passed subjects only.
                Dim tl As Dictionary(Of String, Object) = Tinh_trung_binh(dat.ToArray())
                sv("TBCHT10_tich_luy") = tl("TBCHT10") : sv("TBCHT4_tich_luy") = tl("TBCHT4")
                sv("Xep_loai_tich_luy10") = tl("Xep_loai10") : sv("Xep_loai_tich_luy4") = tl("Xep_loai4")
                sv("Tong_so_hoc_trinh_tich_luy") = tl("Tong_so_tin_chi_tich_luy")
                sv("Tong_so_hoc_trinh_thi_lai") = tc_thi_lai : sv("Tong_so_hoc_trinh_hoc_lai") = tc_hoc_lai
                ' Figures over every mark of the scope, used for the whole-programme columns and
                ' as the fallback below.
                Dim ca As Dictionary(Of String, Object) = Tinh_trung_binh(dtDiem.Select("ID_sv=" & sv("ID_sv").ToString()))
                sv("Tong_so_hoc_trinh") = ca("Tong_so_tin_chi_dang_ky") : sv("TBCHT10_toan_khoa") = ca("TBCHT10") : sv("TBCHTTK") = ca("TBCHT10")
                sv("So_HT_no") = ca("So_tin_chi_no")
                Dim duoi5 As Double = 0
                ' The fixed threshold of 5 is applied on the 10 scale, independent of Dat.
                For Each r As DataRow In dtDiem.Select("ID_sv=" & sv("ID_sv").ToString() & " AND TBCHP < 5")
                    duoi5 += CDbl(r("So_hoc_trinh"))
                Next
                sv("So_hoc_trinh_diem_duoi5") = duoi5
                Dim bt() As DataRow = dtThuong.Select("ID_sv=" & sv("ID_sv").ToString())
                ' Only the first bonus row is used. The single-line If guards all four
                ' assignments.
                If bt.Length > 0 Then sv("Diem_thuong") = bt(0)("Diem") : sv("Diem_thuong_toan_khoa") = bt(0)("Diem") : sv("Ly_do_thuong") = bt(0)("Ly_do") : sv("Noi_dung_diem_thuong") = bt(0)("Ly_do")
                For Each x As DataRow In dtXH.Rows
                    ' A band matches when the accumulated credits fall within [Tu_tin_chi,
                    ' Den_tin_chi). A later matching row overwrites an earlier one. With bands
                    ' 0–30 and 30–60, 30 credits falls in the second band.
                    If dtXH.Columns.Contains("Tu_tin_chi") AndAlso CDbl(tl("Tong_so_tin_chi_tich_luy")) >= Val(Convert.ToString(x("Tu_tin_chi"), CultureInfo.InvariantCulture)) AndAlso CDbl(tl("Tong_so_tin_chi_tich_luy")) < Val(x("Den_tin_chi").ToString()) Then
                        sv("Xep_hang") = x("Xep_hang") : sv("Nam_dao_tao") = x("Nam_thu")
                    End If
                Next
                Dim th() As DataRow = dtTH.Select("ID_sv=" & sv("ID_sv").ToString())
                ' A stored summary takes precedence over the figures just computed.
                If th.Length > 0 Then
                    For Each c As String In New String() {"TBCHT10", "TBCHT4", "So_tin_chi_no", "Tong_so_tin_chi_dang_ky", "Tong_so_tin_chi_tich_luy", "So_mon_no", "Xep_loai10", "Xep_loai4", "Nguoi_tong_hop", "Ngay_tong_hop"}
                        sv(c) = th(0)(c)
                    Next
                Else
                    ' Not summarised yet: the figures as they stand (no summariser, no date).
                    For Each c As String In New String() {"TBCHT10", "TBCHT4", "So_tin_chi_no", "Tong_so_tin_chi_dang_ky", "Tong_so_tin_chi_tich_luy", "So_mon_no", "Xep_loai10", "Xep_loai4"}
                        sv(c) = ca(c)
                    Next
                End If
            Next
            dt.AcceptChanges()
            Return dt
        End Function
#End Region

#Region "Term, year, whole course"
        Public Sub TongHopDiemHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Tinh_HP_hoc_lai As Boolean)
            ' A term summary, counting retakes only when Tinh_HP_hoc_lai is set.
            Tong_hop("HK", Hoc_ky, Nam_hoc, objLop, False, Tinh_HP_hoc_lai, False)
        End Sub

        ''' <summary>For scholarships only first attempts count.</summary>
        Public Sub TongHopDiemHocKy_XetHocBong(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop)
            Tong_hop("HK_HB", Hoc_ky, Nam_hoc, objLop, True, False, False)
        End Sub

        Public Sub TongHopDiemNamHoc(ByVal Nam_hoc As String, ByVal objLop As Lop)
            ' Hoc_ky 0 makes the scope the whole year, with retakes included.
            Tong_hop("NH", 0, Nam_hoc, objLop, False, True, False)
        End Sub

        Public Sub TongHopDiemNamHoc_XetHocBong(ByVal Nam_hoc As String, ByVal objLop As Lop)
            ' A scholarship year: first study and exam attempts only.
            Tong_hop("NH_HB", 0, Nam_hoc, objLop, True, False, False)
        End Sub

        Public Sub TongHopDiemToanKhoa(ByVal objLop As Lop)
            ' The whole course, with no term or year filter.
            Tong_hop("TK", 0, "", objLop, False, True, False)
        End Sub

        Public Sub TongHopDiemToanKhoaNganh2(ByVal objLop As Lop)
            ' Stored under the kind "TK2", with marks limited to the programmes of objLop.dsID_dt.
            Tong_hop("TK2", 0, "", objLop, False, True, True)
        End Sub

        Public Function Load_DiemTongHopHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Thang_diem As Integer, ByVal Ghi_chu As Boolean, ByVal Hien_thi_khong_tinh_TBC As Boolean, ByVal Hien_thi_diem_TP As Boolean, ByVal Cac_lan_diem As Boolean, ByVal An_chu_O As Boolean, ByVal Hien_thi_cac_lan_diem As Boolean) As DataTable
            ' The grid reads marks with retakes included, whatever flag the stored term summary
            ' used.
            Return Bang_tong_hop("HK", Hoc_ky, Nam_hoc, objLop, Thang_diem, False, True, Hien_thi_khong_tinh_TBC, False)
        End Function

        Public Function Load_DiemTongHopHocKy_XetHocBong(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Thang_diem As Integer, ByVal Ghi_chu As Boolean, ByVal Hien_thi_khong_tinh_TBC As Boolean, ByVal Hien_thi_diem_TP As Boolean, ByVal Cac_lan_diem As Boolean) As DataTable
            ' Uses the same first-attempt filters as the scholarship summary, so the grid marks
            ' match the stored figures.
            Return Bang_tong_hop("HK_HB", Hoc_ky, Nam_hoc, objLop, Thang_diem, True, False, Hien_thi_khong_tinh_TBC, False)
        End Function

        Public Function Load_DiemTongHopNamHoc(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Thang_diem As Integer, ByVal Ghi_chu As Boolean, ByVal Hien_thi_khong_tinh_TBC As Boolean, ByVal Cac_lan_diem As Boolean, ByVal An_chu_O As Boolean, ByVal Hien_thi_cac_lan_diem As Boolean) As DataTable
            Return Bang_tong_hop("NH", 0, Nam_hoc, objLop, Thang_diem, False, True, Hien_thi_khong_tinh_TBC, False)
        End Function

        Public Function Load_DiemTongHopNamHoc_XetHocBong(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Thang_diem As Integer, ByVal Ghi_chu As Boolean, ByVal Hien_thi_khong_tinh_TBC As Boolean, ByVal Cac_lan_diem As Boolean, ByVal An_chu_O As Boolean) As DataTable
            Return Bang_tong_hop("NH_HB", 0, Nam_hoc, objLop, Thang_diem, True, False, Hien_thi_khong_tinh_TBC, False)
        End Function

        Public Function Load_DiemTongHopToanKhoa(ByVal objLop As Lop, ByVal Thang_diem As Integer, ByVal Ghi_chu As Boolean, ByVal Hien_thi_khong_tinh_TBC As Boolean, ByVal Cac_lan_diem As Boolean, ByVal Hien_thi_cac_lan_diem As Boolean) As DataTable
            ' Reads every term and year of the whole-course summary.
            Return Bang_tong_hop("TK", 0, "", objLop, Thang_diem, False, True, Hien_thi_khong_tinh_TBC, False)
        End Function

        Public Function Load_DiemTongHopToanKhoaNganh2(ByVal objLop As Lop, ByVal Thang_diem As Integer, ByVal Ghi_chu As Boolean, ByVal Hien_thi_khong_tinh_TBC As Boolean, ByVal Cac_lan_diem As Boolean) As DataTable
            Return Bang_tong_hop("TK2", 0, "", objLop, Thang_diem, False, True, Hien_thi_khong_tinh_TBC, True)
        End Function

        ''' <summary>"Class: n (p%); ..." of a summary view by its Xep_loai column.</summary>
        Protected Function Phan_loai(ByVal dv As DataView, ByVal Cot As String) As String
            ' Returns an empty string when there are no rows or the column is absent.
            If dv Is Nothing OrElse dv.Count = 0 OrElse Not dv.Table.Columns.Contains(Cot) Then Return ""
            Dim dem As New Dictionary(Of String, Integer)
            Dim thu_tu As New List(Of String)
            For i As Integer = 0 To dv.Count - 1
                Dim x As String = dv(i)(Cot).ToString()
                ' Empty classifications are not listed but still count in the denominator
                ' dv.Count. For example, 3 "A" among 10 rows gives "A: 3 (30%)".
                If x = "" Then Continue For
                ' Classes are listed in the order they first appear in the view.
                If Not dem.ContainsKey(x) Then dem(x) = 0 : thu_tu.Add(x)
                dem(x) += 1
            Next
            Dim s As New List(Of String)
            For Each x As String In thu_tu
                ' Invariant culture keeps the point as the decimal separator.
                s.Add(x & ": " & dem(x) & " (" & Math.Round(dem(x) * 100.0 / dv.Count, 2).ToString(CultureInfo.InvariantCulture) & "%)")
            Next
            Return String.Join("; ", s.ToArray())
        End Function

        Public Function get_TongHopPhanLoaiKetQuaKiem_Thang10(ByVal dv As DataView) As String
            Return Phan_loai(dv, "Xep_loai10")
        End Function

        Public Function get_TongHopPhanLoaiKetQuaKiem_Thang4(ByVal dv As DataView) As String
            Return Phan_loai(dv, "Xep_loai4")
        End Function
#End Region

#Region "Mark entry progress"
        ''' <summary>Per subject and class of the term: students, and those with component (or exam) marks entered.</summary>
        Protected Function Tien_do(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Bang As String) As DataTable
            ' For each subject and class, So_sv counts the students with a mark record in the
            ' term, and So_sv_nhap counts those with a row in table Bang for the same term and
            ' year. Tu_ngay and Den_ngay span the DateModify values. Ho_ten is the alphabetically
            ' greatest UserName. The table name is spliced into the text, and each caller passes a
            ' fixed one.
            Return Query("SELECT m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh AS So_tin_chi, sv.Ten_lop, COUNT(DISTINCT d.ID_sv) AS So_sv, " & _
                "COUNT(DISTINCT CASE WHEN x.ID_diem IS NOT NULL THEN d.ID_sv END) AS So_sv_nhap, MIN(x.DateModify) AS Tu_ngay, MAX(x.DateModify) AS Den_ngay, MAX(x.UserName) AS Ho_ten " & _
                "FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon " & _
                "LEFT JOIN " & Bang & " x ON x.ID_diem=d.ID_diem AND x.Hoc_ky=@Hoc_ky AND x.Nam_hoc=@Nam_hoc " & _
                "WHERE d.Hoc_ky=@Hoc_ky AND d.Nam_hoc=@Nam_hoc GROUP BY m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh, sv.Ten_lop ORDER BY m.Ten_mon, sv.Ten_lop", _
                DiemMonHoc_Noi(DiemMonHoc.P_Lop(objLop), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc)))
        End Function

        ''' <summary>
        ''' Returns the parameters of a followed by those of b.
        ''' </summary>
        Protected Shared Function DiemMonHoc_Noi(ByVal a() As SqlParameter, ByVal ParamArray b() As SqlParameter) As SqlParameter()
            Dim l As New List(Of SqlParameter)(a)
            l.AddRange(b)
            Return l.ToArray()
        End Function

        Public Function TongHopNhapDiemThanhPhanLopKeHoachHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop) As DataTable
            ' Plan classes and credit classes run the same component-mark query.
            Return Tien_do(Hoc_ky, Nam_hoc, objLop, "svDiemThanhPhan")
        End Function

        Public Function TongHopNhapDiemThanhPhanLopTinChiHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop) As DataTable
            Return Tien_do(Hoc_ky, Nam_hoc, objLop, "svDiemThanhPhan")
        End Function

        Public Function TongHopNhapDiemThiLopKeHoachHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop) As DataTable
            ' Plan classes and credit classes run the same exam-mark query.
            Return Tien_do(Hoc_ky, Nam_hoc, objLop, "svDiemThi")
        End Function

        Public Function TongHopNhapDiemThiLopTinChiHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop) As DataTable
            Return Tien_do(Hoc_ky, Nam_hoc, objLop, "svDiemThi")
        End Function
#End Region
    End Class
End Namespace
