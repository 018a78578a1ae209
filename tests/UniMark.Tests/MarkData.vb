''' <summary>
''' Builds the data the marks jobs run on, with names of its own for each test: a system with its
''' regulation, a faculty, a programme with subjects, a class of students, and the full scales.
''' </summary>
Public Class MarkData
    ''' <summary>
    ''' IDs of the rows the constructor inserts. They are set once there and read by the other
    ''' members.
    ''' </summary>
    Public ID_he, ID_khoa, ID_chuyen_nganh, ID_dt, ID_lop As Integer
    ''' <summary>
    ''' Every row this class writes uses course 2024 and year 2024-2025.
    ''' </summary>
    Public Khoa_hoc As Integer = 2024
    Public Nam_hoc As String = "2024-2025"
    Public Ten As String
    ''' <summary>
    ''' Student IDs in insertion order, which is also Ma_sv order (Ten01, Ten02, ...). So ID_sv(i)
    ''' matches row i of DanhSach.
    ''' </summary>
    Public ReadOnly ID_sv As New List(Of Integer)
    ''' <summary>
    ''' Subject IDs in the order of the Mon arguments.
    ''' </summary>
    Public ReadOnly ID_mon As New List(Of Integer)
    ''' <summary>
    ''' Shared by all instances, so Thang_diem fills the scales only once per process.
    ''' </summary>
    Private Shared mThang As Boolean

    ''' <summary>A class of So_sv students whose programme holds the subjects (credits, term).</summary>
    Public Sub New(ByVal Ten As String, ByVal So_sv As Integer, ByVal ParamArray Mon() As Double)
        Me.Ten = Ten
        ' The scales are written first and carry Quy_che 0, the same regulation value the system
        ' row gets below.
        Thang_diem()
        ' Ten is the code of the system, faculty, major and specialisation alike. Two instances
        ' with the same Ten would insert the same codes twice.
        ID_he = CInt(Db.Scalar("INSERT INTO svHe (Ma_he, Ten_he, Quy_che) VALUES (@M, @T, 0) RETURNING ID_he", Db.P("@M", Ten), Db.P("@T", "Hệ " & Ten)))
        ID_khoa = CInt(Db.Scalar("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES (@M, @T) RETURNING ID_khoa", Db.P("@M", Ten), Db.P("@T", "Khoa " & Ten)))
        Dim ID_nganh As Integer = CInt(Db.Scalar("INSERT INTO svNganh (Ma_nganh, Ten_nganh, ID_khoa) VALUES (@M, @T, @K) RETURNING ID_nganh", Db.P("@M", Ten), Db.P("@T", "Ngành " & Ten), Db.P("@K", ID_khoa)))
        ID_chuyen_nganh = CInt(Db.Scalar("INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES (@M, @T, @N) RETURNING ID_chuyen_nganh", Db.P("@M", Ten), Db.P("@T", "Chuyên ngành " & Ten), Db.P("@N", ID_nganh)))
        ' So_tin_chi starts at 0 and is set to the subjects' sum at the end, once the detail rows
        ' exist.
        ID_dt = CInt(Db.Scalar("INSERT INTO svChuongTrinhDaoTao (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, So_tin_chi) VALUES (@H, @K, @KH, @CN, 0) RETURNING ID_dt",
            Db.P("@H", ID_he), Db.P("@K", ID_khoa), Db.P("@KH", Khoa_hoc), Db.P("@CN", ID_chuyen_nganh)))
        ID_lop = CInt(Db.Scalar("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa, ID_chuyen_nganh, ID_dt) VALUES (@T, @H, @K, @KH, '2024-2028', @CN, @DT) RETURNING ID_lop",
            Db.P("@T", "Lớp " & Ten), Db.P("@H", ID_he), Db.P("@K", ID_khoa), Db.P("@KH", Khoa_hoc), Db.P("@CN", ID_chuyen_nganh), Db.P("@DT", ID_dt)))
        ' Codes are padded to two digits: Ten "KDK" with i 2 gives "KDK02". Sorting by Ma_sv
        ' matches insertion order up to 99 students.
        For i As Integer = 1 To So_sv
            ID_sv.Add(CInt(Db.Scalar("INSERT INTO svSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_lop) VALUES (@M, @T, '2005-01-01', @L) RETURNING ID_sv",
                Db.P("@M", Ten & i.ToString("00")), Db.P("@T", "Sinh viên " & Ten & " " & i), Db.P("@L", ID_lop))))
        Next
        ' Each Mon value is one subject's credits, and each subject is placed in term 1 of the
        ' programme. For example, MarkData("NTD", 2, 3, 3) gives two 3-credit subjects.
        For i As Integer = 0 To Mon.Length - 1
            Dim id As Integer = CInt(Db.Scalar("INSERT INTO svMonHoc (Ky_hieu, Ten_mon, ID_he, So_hoc_trinh) VALUES (@K, @T, @H, @S) RETURNING ID_mon",
                Db.P("@K", Ten & "M" & (i + 1)), Db.P("@T", "Môn " & (i + 1) & " " & Ten), Db.P("@H", ID_he), Db.P("@S", Mon(i))))
            Db.Exec("INSERT INTO svChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, So_hoc_trinh, Ky_thu) VALUES (@DT, @M, @S, 1)", Db.P("@DT", ID_dt), Db.P("@M", id), Db.P("@S", Mon(i)))
            ID_mon.Add(id)
        Next
        ' Totals the credits into the programme, e.g. 3 + 3 = 6 for NTD. COALESCE gives 0 when no
        ' subjects were passed, as with MarkData("THG", 2).
        Db.Exec("UPDATE svChuongTrinhDaoTao SET So_tin_chi=(SELECT COALESCE(SUM(So_hoc_trinh), 0) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_dt=@DT) WHERE ID_dt=@DT", Db.P("@DT", ID_dt))
    End Sub

    ''' <summary>An exam of the subject in the first term with the class in two rooms of two seats: {ID_thi, ID_phong_thi of each room}.</summary>
    Public Function To_chuc_thi(ByVal ID_mon As Integer) As Integer()
        Dim bll As New GarviLin.BLL.Business.TochucThi_BLL()
        ' The exam entity for term 1 of Nam_hoc, filled below with each student of the class from
        ' DanhSach.
        Dim o As New GarviLin.Entity.Entity.TochucThi With {.ID_he = ID_he, .ID_khoa = ID_khoa, .Khoa_hoc = Khoa_hoc, .ID_mon = ID_mon, .Hoc_ky = 1, .Nam_hoc = Nam_hoc}
        For Each r As DataRow In DanhSach().Rows
            o.dsChiTietSinhVien.Add(New GarviLin.Entity.Entity.TochucThiChiTiet With {.ID_sv = CInt(r("ID_sv")), .Ma_sv = r("Ma_sv").ToString(), .Ho_ten = r("Ho_ten").ToString()})
        Next
        bll.Add(o)
        ' WHERE FALSE returns no rows but gives the table the four columns the room list needs.
        ' The rooms are added below.
        Dim ph As DataTable = Db.Table("SELECT 'False' AS Chon, 0 AS ID_phong, '' AS Ten_phong, 2 AS So_cho_thi WHERE FALSE")
        For i As Integer = 1 To 2
            ' Each room is inserted with 2 seats and ticked "True" in Chon, so the two rooms seat
            ' up to four students.
            ph.Rows.Add("True", CInt(Db.Scalar("INSERT INTO svPhongHoc (Ten_phong, So_cho_thi) VALUES (@T, 2) RETURNING ID_phong", Db.P("@T", Ten & "-P" & i))), Ten & "-P" & i, 2)
        Next
        bll.TocChucThi(0, New Date(2024, 12, 20), 1, 1, "7h30", 2, "", 0, 0, False, ph, 0, False)
        Dim kq As New List(Of Integer)
        ' The first element is the exam's ID_thi, followed by the room IDs from DanhSachPhongThi.
        ' A two-room exam returns three values.
        kq.Add(bll.ToChucThi(0).ID_thi)
        For Each r As DataRow In bll.DanhSachPhongThi(kq(0)).Rows
            kq.Add(CInt(r("ID_phong_thi")))
        Next
        Return kq.ToArray()
    End Function

    ''' <summary>Seals the exam's papers into bags, a bag per room (room 1: bag 1), sealing codes from 1.</summary>
    Public Sub Dong_tui(ByVal ID_thi As Integer)
        Dim bll As New GarviLin.BLL.Business.TochucThi_BLL()
        ' Passes the exam's rooms and its students, both listed by the same BLL, with Ten as the
        ' last argument.
        bll.DongTuiThi(bll.DanhSachPhongThi(ID_thi), bll.DanhSachSinhVienDongTuiThi(ID_thi, 0), ID_thi, 10, 0, 1, Ten)
    End Sub

    ''' <summary>The subject taught in the first term as a credit class holding the whole class: {ID_mon_tc, ID_lop_tc}.</summary>
    Public Function Lop_tin_chi(ByVal ID_mon As Integer) As Integer()
        ' One 3-credit subject in term 1 of Nam_hoc, with a single credit class under it that
        ' enrols each student in ID_sv.
        Dim tc As Integer = CInt(Db.Scalar("INSERT INTO svMonTinChi (ID_mon, ID_he, ID_khoa, Hoc_ky, Nam_hoc, So_tin_chi) VALUES (@M, @H, @K, 1, @NH, 3) RETURNING ID_mon_tc",
            Db.P("@M", ID_mon), Db.P("@H", ID_he), Db.P("@K", ID_khoa), Db.P("@NH", Nam_hoc)))
        Dim lop As Integer = CInt(Db.Scalar("INSERT INTO svLopTinChi (ID_mon_tc, Ten_lop_tc) VALUES (@TC, @T) RETURNING ID_lop_tc", Db.P("@TC", tc), Db.P("@T", Ten & "-TC")))
        For Each sv As Integer In ID_sv
            Db.Exec("INSERT INTO svDanhSachLopTinChi (ID_lop_tc, ID_sv) VALUES (@L, @S)", Db.P("@L", lop), Db.P("@S", sv))
        Next
        Return {tc, lop}
    End Function

    Public ReadOnly Property dsID_lop As String
        Get
            ' The class ID behind a "0," prefix, e.g. ID_lop 17 gives "0,17". Lop and Nhap_diem
            ' pass it on as the class list.
            Return "0," & ID_lop
        End Get
    End Property

    ''' <summary>The class list a marks form passes to DiemMonHoc.</summary>
    Public Function DanhSach() As DataTable
        ' Ordered by Ma_sv, so rows come in the same order as ID_sv.
        Return Db.Table("SELECT s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, s.ID_lop, l.Ten_lop, l.ID_dt FROM svSinhVien s JOIN svLop l ON l.ID_lop=s.ID_lop WHERE s.ID_lop=@L ORDER BY s.Ma_sv", Db.P("@L", ID_lop))
    End Function

    Public Function Lop() As GarviLin.MarkCore.Entity.Lop
        ' The same system, faculty, course and class list as the inserted rows, with the class's
        ' Nien_khoa.
        Return New GarviLin.MarkCore.Entity.Lop With {.ID_he = ID_he, .ID_khoa = ID_khoa, .Khoa_hoc = Khoa_hoc, .dsID_lop = dsID_lop, .Nien_khoa = "2024-2028"}
    End Function

    ''' <summary>Stores one subject mark through DiemMonHoc: component marks (CC, GK) and the exam mark.</summary>
    Public Sub Nhap_diem(ByVal ID_mon As Integer, ByVal ID_sv As Integer, ByVal CC As Double, ByVal GK As Double, ByVal Thi As Double, Optional ByVal Hoc_ky As Integer = 1, Optional ByVal Lan_thi As Integer = 1, Optional ByVal ID_dt As Integer = 0)
        ' ID_dt: the programme the mark belongs to (another one for a second major); the class's by default.
        If ID_dt = 0 Then ID_dt = Me.ID_dt
        ' Built for the year and subject with the class list from DanhSach. ThanhPhanDiem then
        ' holds the subject's components.
        Dim c As New GarviLin.MarkCore.Business.DiemMonHoc(ID_he, 1, Hoc_ky, Nam_hoc, ID_mon, dsID_lop, DanhSach(), False)
        Dim d As New GarviLin.MarkCore.Entity.Diem With {.ID_sv = ID_sv, .ID_mon = ID_mon, .ID_dt = ID_dt, .Hoc_ky = Hoc_ky, .Nam_hoc = Nam_hoc, .UserName = "admin"}
        ' Only Lan_thi 1 takes component marks. Later passes push the exam mark alone, so an
        ' improvement keeps the first pass's components.
        If Lan_thi = 1 Then
            For i As Integer = 0 To c.ThanhPhanDiem.Count - 1
                Dim tp = c.ThanhPhanDiem(i)
                ' Unchecked components are skipped. A checked one whose Ky_hieu is neither CC nor
                ' GK gets -1.
                If Not tp.Checked Then Continue For
                Dim v As Double = If(tp.Ky_hieu = "CC", CC, If(tp.Ky_hieu = "GK", GK, -1))
                c.Push_DiemThanhPhan(-1, d, New GarviLin.MarkCore.Entity.DiemThanhPhan With {.ID_thanh_phan = tp.ID_thanh_phan, .Ty_le = tp.Ty_le, .Lan_kiem_tra = 1,
                    .Lan_hoc_TP = 1, .Hoc_ky_TP = Hoc_ky, .Nam_hoc_TP = Nam_hoc, .Diem = v, .UserName = "admin", .Edited = True})
            Next
            ' The components are saved before the exam mark is pushed and saved.
            c.Save_DiemThanhPhanVaDiemDanh()
        End If
        ' The exam mark for the given Lan_thi, written by the save that follows.
        c.Push_DiemThiLyThuyet(-1, d, -1, New GarviLin.MarkCore.Entity.DiemThi With {.Lan_thi = Lan_thi, .Lan_hoc_thi = 1, .Hoc_ky_thi = Hoc_ky, .Nam_hoc_thi = Nam_hoc, .Diem_thi = Thi, .UserName = "admin"})
        c.Save_DiemThiLyThuyetVaThucHanh()
    End Sub

    ''' <summary>The full scales (letters and 4 scale, classifications) over the catalogue's first rows.</summary>
    Public Shared Sub Thang_diem()
        ' mThang is set before the tables are touched. Later calls in the same process return at
        ' once.
        If mThang Then Return
        mThang = True
        ' Rows are replaced rather than added, so the catalogue is cleared first.
        Db.Exec("DELETE FROM svDiemQuyDoi")
        ' Each row holds a letter, its lower and upper bounds, and its points on 4. For example,
        ' 8.4 is B+ (8–8.4, 3.5) and 5.4 is D+ (5–5.4, 1.5).
        For Each r As Object() In {New Object() {"A", 8.5, 10, 4}, New Object() {"B+", 8, 8.4, 3.5}, New Object() {"B", 7, 7.9, 3}, New Object() {"C+", 6.5, 6.9, 2.5},
                                   New Object() {"C", 5.5, 6.4, 2}, New Object() {"D+", 5, 5.4, 1.5}, New Object() {"D", 4, 4.9, 1}, New Object() {"F", 0, 3.9, 0}}
            Db.Exec("INSERT INTO svDiemQuyDoi (Diem_chu, Tu_diem, Den_diem, Diem_so, Quy_che) VALUES (@C, @T, @D, @S, 0)", Db.P("@C", r(0)), Db.P("@T", r(1)), Db.P("@D", r(2)), Db.P("@S", r(3)))
        Next
        Db.Exec("DELETE FROM svXepLoaiHocTap")
        ' Classifications for the 4 scale and the 10 scale, each by lower bound. For example, 3.2
        ' on 4 or 8 on 10 is Giỏi.
        For Each r As Object() In {New Object() {"Xuất sắc", 3.6, 4}, New Object() {"Giỏi", 3.2, 4}, New Object() {"Khá", 2.5, 4}, New Object() {"Trung bình", 2, 4}, New Object() {"Yếu", 1, 4}, New Object() {"Kém", 0, 4},
                                   New Object() {"Xuất sắc", 9, 10}, New Object() {"Giỏi", 8, 10}, New Object() {"Khá", 7, 10}, New Object() {"Trung bình", 5, 10}, New Object() {"Yếu", 4, 10}, New Object() {"Kém", 0, 10}}
            Db.Exec("INSERT INTO svXepLoaiHocTap (Xep_loai, Tu_diem, Thang_diem, Quy_che) VALUES (@X, @T, @S, 0)", Db.P("@X", r(0)), Db.P("@T", r(1)), Db.P("@S", r(2)))
        Next
    End Sub
End Class
