Imports System.Data.SqlClient
Imports System.Globalization
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>
    ''' Academic standing by the regulation: credit warnings and dismissal (credit system),
    ''' continue / stop / dismiss by year (year system), second-major standing, eligibility for the
    ''' thesis or the graduation exam, certificates and graduation.
    ''' </summary>
    Partial Public Class DiemHocVu
        ''' <summary>
        ''' Zero when the parameterless constructor is used. In that case Nganh2 takes the system
        ''' from the class it is given and rebuilds mQuyChe and mTongHop for it.
        ''' </summary>
        Protected mID_he As Integer
        Protected mUserName As String = ""
        Protected mQuyChe As QuyCheDiem
        ''' <summary>
        ''' Every review reads its data through this object: the student list, subject marks, the
        ''' averages, and the database time used by TotalSeconds_Database.
        ''' </summary>
        Protected mTongHop As DiemTongHop
        ''' <summary>
        ''' Set once when the object is created and never reset. TotalSeconds therefore counts the
        ''' object's whole life, not just the latest review.
        ''' </summary>
        Protected mStart As DateTime = DateTime.Now

        ''' <summary>What the thesis review requires (the form fills it).</summary>
        Public Class DoAnKhoaLuan
            Public Property Diem_ren_luyen_toan_khoa As Double
            Public Property Khong_no_giay_to_do_an_khoa_luan As Boolean
            Public Property Khong_no_hoc_phan_do_an_khoa_luan As Boolean
            Public Property Khong_no_hoc_phi_do_an_khoa_luan As Boolean
            Public Property Khong_no_khac_do_an_khoa_luan As Boolean
            Public Property Khong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan As Boolean
            Public Property Phan_tram_hoc_phan_chua_dat_do_an_khoa_luan As Double
            Public Property Phan_tram_sv_lam_do_an As Integer
            Public Property So_tin_chi_dat_do_an_khoa_luan As Double
            Public Property So_tin_chi_thi_lai_do_an_khoa_luan As Double
            Public Property TBCHP As Double
            Public Property TBCHT10_do_an_khoa_luan As Double
            Public Property TBCHT10_do_an_khoa_luan_chuyen_nganh As Double
            Public Property TBCHT4_do_an_khoa_luan As Double
            Public Property TBCHT4_do_an_khoa_luan_chuyen_nganh As Double
            Public Property Tinh_theo_sosv_du_dieu_kien As Boolean
            Public Property Tong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan As Double
            Public Property Tong_so_tin_chi_duoc_no_do_an_khoa_luan As Double
        End Class

        ''' <summary>What the graduation exam review requires.</summary>
        Public Class ThiTotNghiep
            Public Property Khong_no_giay_to_thi_tot_nghiep As Boolean
            Public Property Khong_no_hoc_phan_thi_tot_nghiep As Boolean
            Public Property Khong_no_hoc_phi_thi_tot_nghiep As Boolean
            Public Property Khong_no_khac_thi_tot_nghiep As Boolean
            Public Property Khong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep As Boolean
            Public Property Khong_vuot_thoi_gian_hoc_thi_tot_nghiep As Boolean
            Public Property TBCHT10_thi_tot_nghiep As Double
            Public Property TBCHT4_thi_tot_nghiep As Double
            Public Property Tong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep As Double
            Public Property Tong_so_tin_chi_duoc_no_thi_tot_nghiep As Double
        End Class

        ''' <summary>
        ''' Leaves mID_he at 0 and mUserName empty. Nganh2 uses exactly this state to adopt the
        ''' system of the class being reviewed.
        ''' </summary>
        Public Sub New()
            mQuyChe = New QuyCheDiem()
            mTongHop = New DiemTongHop()
        End Sub

        ''' <summary>
        ''' Builds the regulation and the summary for the given system. Every threshold read by the
        ''' reviews below then comes from that system's regulation.
        ''' </summary>
        Public Sub New(ByVal ID_he As Integer, ByVal UserName As String)
            mID_he = ID_he
            mUserName = UserName
            mQuyChe = New QuyCheDiem(ID_he)
            mTongHop = New DiemTongHop(ID_he, UserName)
        End Sub

        Public ReadOnly Property QuyChe As QuyCheDiem
            Get
                Return mQuyChe
            End Get
        End Property

        ''' <summary>
        ''' Wall-clock seconds since the object was created, rounded to two decimals.
        ''' </summary>
        Public ReadOnly Property TotalSeconds As Double
            Get
                Return Math.Round((DateTime.Now - mStart).TotalSeconds, 2)
            End Get
        End Property

        Public ReadOnly Property TotalSeconds_Database As Double
            Get
                Return mTongHop.TotalSeconds_Database
            End Get
        End Property

        ''' <summary>
        ''' Clamped at 0 so that rounding, or database time measured over a different span, never
        ''' gives a negative result. For example, 3.21 elapsed against 3.25 database gives 0.
        ''' </summary>
        Public ReadOnly Property TotalSeconds_Process As Double
            Get
                Return Math.Max(0, TotalSeconds - TotalSeconds_Database)
            End Get
        End Property

        ''' <summary>
        ''' Turns Nothing into DBNull.Value, so a missing value is sent as SQL NULL instead of
        ''' leaving the parameter without a value.
        ''' </summary>
        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>Orders terms: "2024-2025" term 2 is 20242.</summary>
        Public Shared Function Ma_ky(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            ' Appending "" makes a Nothing year safe. Val stops at the first character that is not
            ' a digit, so an unreadable or empty year adds 0 and the result is just Hoc_ky. Term 9
            ' stands for a whole year and sorts after that year's real terms.
            Return CInt(Val(Left(Nam_hoc & "", 4))) * 10 + Hoc_ky
        End Function

        ''' <summary>
        ''' The standing of each student of the selection after a term: the term average (4
        ''' scale), the average of all subjects and of those passed up to the term, and the failed
        ''' credits; year of study from the class's Nien_khoa.
        ''' </summary>
        Protected Function Tinh_hoc_vu(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nganh2 As Boolean) As DataTable
            ' dtSV holds the selected students. dtDiem holds their subject marks; for a second
            ' major, the programmes listed in objLop.dsID_dt are passed to the mark query.
            Dim dtSV As DataTable = mTongHop.SinhVien(objLop, Nganh2)
            Dim dtDiem As DataTable = mTongHop.DiemHocPhan(dtSV, 0, "", False, True, If(Nganh2, objLop.dsID_dt, ""))
            Dim dt As New DataTable
            ' Chon starts unticked in every row, for the form's selection column.
            dt.Columns.Add("Chon", GetType(Boolean))
            For Each c As String In New String() {"ID_sv", "ID_lop", "Hoc_ky", "Nam_dao_tao"}
                dt.Columns.Add(c, GetType(Integer))
            Next
            For Each c As String In New String() {"Ma_sv", "Ho_ten", "Ten_lop", "Nam_hoc", "Ly_do", "Du_lieu_xet"}
                dt.Columns.Add(c, GetType(String))
            Next
            dt.Columns.Add("Ngay_sinh", GetType(DateTime))
            ' A second-major review names the programme of each student (ID_dt2), as its list does.
            If Nganh2 Then dt.Columns.Add("ID_dt2", GetType(Integer))
            For Each c As String In New String() {"TBC_ky_xet", "TBCTK", "TBCTL", "Tong_so_tin_chi_no", "TBCHT10", "TBCTL10"}
                dt.Columns.Add(c, GetType(Double))
            Next
            ' A year (Hoc_ky 0) reaches to the end of the year.
            Dim ky As Integer = Ma_ky(If(Hoc_ky = 0, 9, Hoc_ky), Nam_hoc)
            For Each sv As DataRow In dtSV.Rows
                Dim tat_ca As New List(Of DataRow), trong_ky As New List(Of DataRow), dat As New List(Of DataRow)
                ' The main programme's review counts its own marks only, not a second major's.
                For Each r As DataRow In dtDiem.Select("ID_sv=" & sv("ID_sv").ToString() & If(Nganh2, "", " AND ID_dt=" & Val(sv("ID_dt").ToString())))
                    Dim k As Integer = Ma_ky(CInt(r("Hoc_ky")), r("Nam_hoc").ToString())
                    ' Marks from terms after the one reviewed are skipped. Re-running an earlier
                    ' term therefore rebuilds that term's standing, not today's.
                    If k > ky Then Continue For
                    tat_ca.Add(r)
                    ' A year review never matches 20249 exactly, so the second test gathers every
                    ' mark whose Nam_hoc equals the year reviewed.
                    If k = ky OrElse (Hoc_ky = 0 AndAlso r("Nam_hoc").ToString() = Nam_hoc) Then trong_ky.Add(r)
                    ' Only rows that the regulation's pass test accepts feed the accumulated
                    ' average.
                    If mQuyChe.Dat(CDbl(r("TBCHP"))) Then dat.Add(r)
                Next
                ' The same averaging routine runs three times: on the term's marks, on every mark
                ' up to the term, and on the passed marks only.
                Dim kqKy As Dictionary(Of String, Object) = mTongHop.Tinh_trung_binh(trong_ky.ToArray())
                Dim kqTK As Dictionary(Of String, Object) = mTongHop.Tinh_trung_binh(tat_ca.ToArray())
                Dim kqTL As Dictionary(Of String, Object) = mTongHop.Tinh_trung_binh(dat.ToArray())
                Dim nr As DataRow = dt.NewRow()
                nr("Chon") = False
                nr("ID_sv") = sv("ID_sv") : nr("Ma_sv") = sv("Ma_sv") : nr("Ho_ten") = sv("Ho_ten") : nr("Ngay_sinh") = sv("Ngay_sinh")
                nr("ID_lop") = If(IsDBNull(sv("ID_lop")), 0, sv("ID_lop")) : nr("Ten_lop") = sv("Ten_lop")
                nr("Hoc_ky") = Hoc_ky : nr("Nam_hoc") = Nam_hoc
                If Nganh2 Then nr("ID_dt2") = sv("ID_dt")
                ' Each value goes through an invariant-culture string and Val, so the decimal
                ' point parses the same under any culture. A DBNull becomes "" and then 0.
                nr("TBC_ky_xet") = Val(Convert.ToString(kqKy("TBCHT4"), CultureInfo.InvariantCulture))
                nr("TBCHT10") = Val(Convert.ToString(kqKy("TBCHT10"), CultureInfo.InvariantCulture))
                nr("TBCTK") = Val(Convert.ToString(kqTK("TBCHT4"), CultureInfo.InvariantCulture))
                nr("TBCTL") = Val(Convert.ToString(kqTL("TBCHT4"), CultureInfo.InvariantCulture))
                nr("TBCTL10") = Val(Convert.ToString(kqTL("TBCHT10"), CultureInfo.InvariantCulture))
                ' Failed credits: subjects not passed in any attempt.
                nr("Tong_so_tin_chi_no") = CDbl(kqTK("So_tin_chi_no"))
                Dim nk As String = ""
                ' One query per student reads the class's Nien_khoa. A student with no class, or a
                ' student list without ID_lop, skips the query and keeps nk empty.
                If dtSV.Columns.Contains("ID_lop") AndAlso Not IsDBNull(sv("ID_lop")) Then
                    nk = If(UDB.ExecuteScalar("SELECT Nien_khoa FROM svLop WHERE ID_lop=@ID_lop", P("@ID_lop", sv("ID_lop"))), "").ToString()
                End If
                ' Example: Nien_khoa "2022-2026" reviewed in "2024-2025" gives 2024 - 2022 + 1 =
                ' 3. An empty or unreadable Nien_khoa gives year 1.
                nr("Nam_dao_tao") = If(Val(Left(nk, 4)) > 0, CInt(Val(Left(Nam_hoc, 4)) - Val(Left(nk, 4)) + 1), 1)
                ' The figures the decision rests on are kept as text so they can be stored
                ' alongside the result.
                nr("Du_lieu_xet") = String.Format(CultureInfo.InvariantCulture, "TBC kỳ={0}; TBC toàn khoá={1}; TBC tích luỹ={2}; Tín chỉ nợ={3}", nr("TBC_ky_xet"), nr("TBCTK"), nr("TBCTL"), nr("Tong_so_tin_chi_no"))
                ' Left empty here. Each review fills it only for the rows it keeps.
                nr("Ly_do") = ""
                dt.Rows.Add(nr)
            Next
            Return dt
        End Function

#Region "Credit system: warnings and dismissal"
        ''' <summary>
        ''' A student is warned when his term average (4 scale) is below TBC_ky_canh_bao, his
        ''' accumulated average below TBC_tich_luy_canh_bao, or his failed credits reach
        ''' So_tin_chi_no_canh_bao. Only those warned are listed.
        ''' </summary>
        Public Function XetCanhBaoHocTapTinChi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop) As DataView
            Dim dt As DataTable = Tinh_hoc_vu(Hoc_ky, Nam_hoc, objLop, False)
            ' The loop walks backwards so that RemoveAt does not shift rows that are still to be
            ' visited.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                Dim ly_do As String = Ly_do_canh_bao(dt.Rows(i))
                If ly_do = "" Then dt.Rows.RemoveAt(i) Else dt.Rows(i)("Ly_do") = ly_do
            Next
            ' Marks the rows that remain as Unchanged, so the returned view starts with no pending
            ' edits.
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        ''' <summary>
        ''' Returns "" when the student is not warned; otherwise it joins up to three reasons with
        ''' "; ". The averages must be strictly below their limits, while the credit test triggers
        ''' at equality. A credit limit of 0 or less turns that test off. Example: a term average of
        ''' 0.9 against a limit of 1 gives "TBC học kỳ 0.9 &lt; 1".
        ''' </summary>
        Public Function Ly_do_canh_bao(ByVal r As DataRow) As String
            Dim ly_do As New List(Of String)
            If CDbl(r("TBC_ky_xet")) < mQuyChe.ThamSo("TBC_ky_canh_bao") Then ly_do.Add("TBC học kỳ " & CDbl(r("TBC_ky_xet")).ToString(CultureInfo.InvariantCulture) & " < " & mQuyChe.ThamSo("TBC_ky_canh_bao").ToString(CultureInfo.InvariantCulture))
            If CDbl(r("TBCTL")) < mQuyChe.ThamSo("TBC_tich_luy_canh_bao") Then ly_do.Add("TBC tích luỹ " & CDbl(r("TBCTL")).ToString(CultureInfo.InvariantCulture) & " < " & mQuyChe.ThamSo("TBC_tich_luy_canh_bao").ToString(CultureInfo.InvariantCulture))
            If mQuyChe.ThamSo("So_tin_chi_no_canh_bao") > 0 AndAlso CDbl(r("Tong_so_tin_chi_no")) >= mQuyChe.ThamSo("So_tin_chi_no_canh_bao") Then ly_do.Add("Nợ " & r("Tong_so_tin_chi_no").ToString() & " tín chỉ")
            Return String.Join("; ", ly_do.ToArray())
        End Function

        ''' <summary>
        ''' Dismissal: a student warned in the term reviewed and in the terms right before it, as
        ''' many in a row as So_lan_canh_bao_buoc_thoi_hoc (by term, or by year: every term of the
        ''' consecutive years).
        ''' </summary>
        Public Function XetBuocThoiHocTinChi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Theo_ky As Boolean) As DataView
            ' The rows come from the same calculation as the warning review, so a student can
            ' count as warned in the term now reviewed even before that warning is saved.
            Dim dt As DataTable = Tinh_hoc_vu(Hoc_ky, Nam_hoc, objLop, False)
            Dim so_lan As Integer = CInt(mQuyChe.ThamSo("So_lan_canh_bao_buoc_thoi_hoc"))
            Dim ky As Integer = Ma_ky(Hoc_ky, Nam_hoc)
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                ' One query per student reads every warning saved for them. Their order does not
                ' matter, because only Contains is used on the list.
                Dim dtCB As DataTable = UDB.SelectTable("SELECT Hoc_ky, Nam_hoc FROM svTongHopXetThoiHocCanhBao WHERE ID_sv=@ID_sv ORDER BY Nam_hoc DESC, Hoc_ky DESC", P("@ID_sv", dt.Rows(i)("ID_sv")))
                Dim cac_ky As New List(Of Integer)
                For Each r As DataRow In dtCB.Rows
                    cac_ky.Add(Ma_ky(CInt(r("Hoc_ky")), r("Nam_hoc").ToString()))
                Next
                ' Adds the term being reviewed when the student is warned in it now. The Contains
                ' check avoids adding it twice when it is already saved.
                If Ly_do_canh_bao(dt.Rows(i)) <> "" AndAlso Not cac_ky.Contains(ky) Then cac_ky.Add(ky)
                Dim lien_tiep As Integer = 0
                ' Counting starts at the reviewed term and steps back through earlier terms until
                ' it reaches one with no warning. Any gap in the run ends the count.
                Dim k As Integer = ky
                ' The step-back assumes two terms per year, so term 3 or later is never reached
                ' when moving backwards across a year.
                Dim so_ky_nam As Integer = 2
                Do While cac_ky.Contains(k)
                    lien_tiep += 1
                    ' The term before: term 1 of a year follows term 2 of the year before.
                    k = If(k Mod 10 > 1, k - 1, (k \ 10 - 1) * 10 + so_ky_nam)
                Loop
                ' By year, the run must cover whole years of two terms. With
                ' So_lan_canh_bao_buoc_thoi_hoc = 2, by term needs 2 terms in a row and by year
                ' needs 4.
                Dim can As Integer = If(Theo_ky, so_lan, so_lan * so_ky_nam)
                ' A limit of 0 turns dismissal off, so every row is removed.
                If so_lan > 0 AndAlso lien_tiep >= can Then
                    dt.Rows(i)("Ly_do") = "Bị cảnh báo học tập " & lien_tiep & " học kỳ liên tiếp"
                Else
                    dt.Rows.RemoveAt(i)
                End If
            Next
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        Public Function Insert_TongHopXetThoiHoc(ByVal obj As TongHopXetThoiHoc) As Integer
            ' A Nothing reason, data text or user name is stored as "". The row is stamped with
            ' the database's current time.
            Return UDB.Execute("INSERT INTO svTongHopXetThoiHoc (ID_sv, ID_lop, Hoc_ky, Nam_hoc, Ly_do, Du_lieu_xet, CreateUserName, CreateDate) VALUES (@ID_sv, @ID_lop, @Hoc_ky, @Nam_hoc, @Ly_do, @Du_lieu_xet, @UserName, now())", _
                P("@ID_sv", obj.ID_sv), P("@ID_lop", obj.ID_lop), P("@Hoc_ky", obj.Hoc_ky), P("@Nam_hoc", obj.Nam_hoc), P("@Ly_do", If(obj.Ly_do, "")), P("@Du_lieu_xet", If(obj.Du_lieu_xet, "")), P("@UserName", If(obj.CreateUserName, "")))
        End Function

        ''' <summary>
        ''' Keyed on student, term and year, the same key the insert writes. This lets a saved
        ''' result be removed before the review is saved again.
        ''' </summary>
        Public Function Delete_TongHopXetThoiHoc(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Return UDB.Execute("DELETE FROM svTongHopXetThoiHoc WHERE ID_sv=@ID_sv AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", P("@ID_sv", ID_sv), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function

        Public Function Insert_TongHopXetThoiHocCanhBao(ByVal obj As TongHopXetThoiHocCanhBao) As Integer
            ' Stores the figures computed by Tinh_hoc_vu. XetBuocThoiHocTinChi later reads these
            ' rows back to find runs of consecutive warnings.
            Return UDB.Execute("INSERT INTO svTongHopXetThoiHocCanhBao (ID_sv, ID_lop, Hoc_ky, Nam_hoc, Nam_dao_tao, TBC_ky_xet, TBCTK, TBCTL, Tong_so_tin_chi_no, Ly_do, Du_lieu_xet, CreateUserName, CreateDate) " & _
                "VALUES (@ID_sv, @ID_lop, @Hoc_ky, @Nam_hoc, @Nam_dao_tao, @TBC_ky_xet, @TBCTK, @TBCTL, @Tong_so_tin_chi_no, @Ly_do, @Du_lieu_xet, @UserName, now())", _
                P("@ID_sv", obj.ID_sv), P("@ID_lop", obj.ID_lop), P("@Hoc_ky", obj.Hoc_ky), P("@Nam_hoc", obj.Nam_hoc), P("@Nam_dao_tao", obj.Nam_dao_tao), P("@TBC_ky_xet", obj.TBC_ky_xet), _
                P("@TBCTK", obj.TBCTK), P("@TBCTL", obj.TBCTL), P("@Tong_so_tin_chi_no", obj.Tong_so_tin_chi_no), P("@Ly_do", If(obj.Ly_do, "")), P("@Du_lieu_xet", If(obj.Du_lieu_xet, "")), P("@UserName", If(obj.CreateUserName, "")))
        End Function

        Public Function Delete_TongHopXetThoiHocCanhBao(ByVal ID_sv As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Return UDB.Execute("DELETE FROM svTongHopXetThoiHocCanhBao WHERE ID_sv=@ID_sv AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", P("@ID_sv", ID_sv), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function

        Protected Function Da_luu(ByVal Bang As String, ByVal objLop As Lop) As DataView
            ' The table name is pasted into the statement; the two loaders below pass fixed names.
            ' The join to the class's students limits the rows to the selection, sorted by year,
            ' term and student code.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, sv.Ma_sv, sv.Ho_ten, sv.Ngay_sinh, sv.Ten_lop, x.* FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv INNER JOIN " & Bang & " x ON x.ID_sv=sv.ID_sv ORDER BY x.Nam_hoc, x.Hoc_ky, sv.Ma_sv", _
                DiemMonHoc.P_Lop(objLop)).DefaultView
        End Function

        Public Function Load_DanhSachSinhVien_CanhBaoHocTap_TinChi(ByVal objLop As Lop) As DataView
            Return Da_luu("svTongHopXetThoiHocCanhBao", objLop)
        End Function

        Public Function Load_DanhSachSinhVien_BuocThoiHoc_TinChi(ByVal objLop As Lop) As DataView
            Return Da_luu("svTongHopXetThoiHoc", objLop)
        End Function
#End Region

#Region "Year system: continue, stop, dismiss"
        ''' <summary>
        ''' By the year average (10 scale): continue from TBC_nam_hoc_tiep, dismissed below
        ''' TBC_nam_thoi_hoc, stopped in between. Stored in svXetNienChe.
        ''' </summary>
        Public Sub XetNgungHocThoiHocNienChe(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal UserName As String)
            ' Hoc_ky 0 makes TBCHT10 the average of the whole year's marks on the 10 scale.
            Dim dt As DataTable = Tinh_hoc_vu(0, Nam_hoc, objLop, False)
            For Each r As DataRow In dt.Rows
                Dim tb As Double = CDbl(r("TBCHT10"))
                ' Example with TBC_nam_hoc_tiep = 5 and TBC_nam_thoi_hoc = 4: 6.2 gives HT, 4.5
                ' gives NH, and 3.8 gives TH. Exactly 5 continues; exactly 4 is stopped, not
                ' dismissed.
                Dim kq As String = If(tb >= mQuyChe.ThamSo("TBC_nam_hoc_tiep"), "HT", If(tb < mQuyChe.ThamSo("TBC_nam_thoi_hoc"), "TH", "NH"))
                ' Delete-then-insert, so a re-run replaces the student's result for the year
                ' instead of adding a second row. The two statements run separately.
                UDB.Execute("DELETE FROM svXetNienChe WHERE ID_sv=@ID_sv AND Nam_hoc=@Nam_hoc", P("@ID_sv", r("ID_sv")), P("@Nam_hoc", Nam_hoc))
                UDB.Execute("INSERT INTO svXetNienChe (ID_sv, Nam_hoc, TBC_nam, So_tin_chi_no, Ket_qua, UserName, Ngay_xet) VALUES (@ID_sv, @Nam_hoc, @TBC, @No, @Kq, @UserName, now())", _
                    P("@ID_sv", r("ID_sv")), P("@Nam_hoc", Nam_hoc), P("@TBC", tb), P("@No", r("Tong_so_tin_chi_no")), P("@Kq", kq), P("@UserName", UserName))
            Next
        End Sub

        Protected Function Nien_che(ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Ket_qua As String) As DataView
            ' Passing Ket_qua "" lists every result, through the @Ket_qua='' test. Any stored code
            ' other than HT or NH is shown as Thôi học.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, sv.ID_sv, sv.Ma_sv, sv.Ho_ten, sv.Ngay_sinh, sv.ID_lop, sv.Ten_lop, x.Nam_hoc, x.TBC_nam, x.So_tin_chi_no, x.Ket_qua, " & _
                "CASE x.Ket_qua WHEN 'HT' THEN 'Học tiếp' WHEN 'NH' THEN 'Ngừng học' ELSE 'Thôi học' END AS Ket_qua_xet " & _
                "FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv INNER JOIN svXetNienChe x ON x.ID_sv=sv.ID_sv WHERE x.Nam_hoc=@Nam_hoc AND (x.Ket_qua=@Ket_qua OR @Ket_qua='') ORDER BY sv.Ma_sv", _
                DiemMonHoc_Noi(DiemMonHoc.P_Lop(objLop), P("@Nam_hoc", Nam_hoc), P("@Ket_qua", Ket_qua))).DefaultView
        End Function

        ''' <summary>
        ''' Puts the class parameters and the extra ones into one array, so a single query call can
        ''' take both sets.
        ''' </summary>
        Protected Shared Function DiemMonHoc_Noi(ByVal a() As SqlParameter, ByVal ParamArray b() As SqlParameter) As SqlParameter()
            Dim l As New List(Of SqlParameter)(a)
            l.AddRange(b)
            Return l.ToArray()
        End Function

        Public Function Load_DanhSachTongHop_HocTiep_NgungHoc_ThoiHoc_NienChe(ByVal Nam_hoc As String, ByVal objLop As Lop) As DataView
            Return Nien_che(Nam_hoc, objLop, "")
        End Function

        Public Function Load_DanhSachSinhVien_HocTiep_NienChe(ByVal Nam_hoc As String, ByVal objLop As Lop) As DataView
            Return Nien_che(Nam_hoc, objLop, "HT")
        End Function

        Public Function Load_DanhSachSinhVien_NgungHoc_NienChe(ByVal Nam_hoc As String, ByVal objLop As Lop) As DataView
            Return Nien_che(Nam_hoc, objLop, "NH")
        End Function

        Public Function Load_DanhSachSinhVien_ThoiHoc_NienChe(ByVal Nam_hoc As String, ByVal objLop As Lop) As DataView
            Return Nien_che(Nam_hoc, objLop, "TH")
        End Function
#End Region

#Region "Second major"
        ''' <summary>
        ''' Second-major students by their standing in that programme: dismissed when both the
        ''' accumulated average and the failed credits break the warning limits, stopped when one
        ''' does, continuing otherwise.
        ''' </summary>
        Protected Function Nganh2(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Muc As Integer) As DataView
            ' Made without a system (the second-major review window), it reviews under the regulation of the system chosen.
            If mID_he = 0 AndAlso objLop.ID_he > 0 Then
                ' The new system, regulation and summary stay on this object, so later calls keep
                ' using them.
                mID_he = objLop.ID_he : mQuyChe = New QuyCheDiem(mID_he) : mTongHop = New DiemTongHop(mID_he, mUserName)
            End If
            Dim dt As DataTable = Tinh_hoc_vu(Hoc_ky, Nam_hoc, objLop, True)
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                Dim r As DataRow = dt.Rows(i)
                Dim vi_pham As Integer = 0
                ' vi_pham counts how many of the two limits are broken (0, 1 or 2). Unlike
                ' Ly_do_canh_bao, the term average plays no part here.
                If CDbl(r("TBCTL")) < mQuyChe.ThamSo("TBC_tich_luy_canh_bao") Then vi_pham += 1
                If mQuyChe.ThamSo("So_tin_chi_no_canh_bao") > 0 AndAlso CDbl(r("Tong_so_tin_chi_no")) >= mQuyChe.ThamSo("So_tin_chi_no_canh_bao") Then vi_pham += 1
                ' Muc keeps only rows with that count. Example: with limits of 2.0 and 24 credits,
                ' an accumulated average of 1.8 and 30 failed credits make 2, so the student
                ' appears only in the dismissal list.
                If vi_pham <> Muc Then
                    dt.Rows.RemoveAt(i)
                Else
                    ' The reason text comes from Ly_do_canh_bao, so it can also cite the term
                    ' average even though that did not count toward vi_pham.
                    r("Ly_do") = Ly_do_canh_bao(r)
                End If
            Next
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        Public Function XetHocTiepSinhVienNganh2(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop) As DataView
            ' Muc 0: students with neither limit broken.
            Return Nganh2(Hoc_ky, Nam_hoc, objLop, 0)
        End Function

        Public Function XetNgungHocSinhVienNganh2(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop) As DataView
            ' Muc 1: students with exactly one limit broken.
            Return Nganh2(Hoc_ky, Nam_hoc, objLop, 1)
        End Function

        Public Function XetThoiHocSinhVienNganh2(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop) As DataView
            ' Muc 2: students with both limits broken.
            Return Nganh2(Hoc_ky, Nam_hoc, objLop, 2)
        End Function
#End Region
    End Class
End Namespace
