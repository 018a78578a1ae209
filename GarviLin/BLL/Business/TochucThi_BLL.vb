Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' Exam organisation: exams of a subject (svToChucThi), their rooms (svToChucThiPhong) and
    ''' candidates (svToChucThiChiTiet) with candidate numbers, sealing codes and bags; the exams
    ''' being organised are kept in a list (ToChucThi).
    ''' </summary>
    Partial Public Class TochucThi_BLL
        ''' <summary>
        ''' The exams in hand. The ID_thi constructor puts at most one exam here. Update and
        ''' Fill_GhiChu work only on element 0, while TocChucThi and LapSoBaoDanh take an index.
        ''' </summary>
        Protected mList As New List(Of TochucThi)
        ''' <summary>
        ''' Set only by the ID_thi constructors, from the rules of the exam's system; it stays 0
        ''' after the parameterless constructor.
        ''' </summary>
        Protected mSo_lan_thi_lai As Integer

        ''' <summary>When set, absent candidates get no sealing code.</summary>
        Public Property Khong_danh_phach_sv_vang As Boolean

        ''' <summary>
        ''' Starts with an empty list and So_lan_thi_lai 0; callers fill the list through Add.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>An exam with its candidates (one room when ID_phong_thi &gt; 0); a first value that is no exam is taken as the system.</summary>
        Public Sub New(ByVal ID_thi As Integer, ByVal Nien_che As Boolean, ByVal ID_phong_thi As Integer)
            ' Passes ID_mon as 0 to the four-argument constructor.
            Me.New(ID_thi, 0, Nien_che, ID_phong_thi)
        End Sub

        Public Sub New(ByVal ID_thi As Integer, ByVal ID_mon As Integer, ByVal Nien_che As Boolean, ByVal ID_phong_thi As Integer)
            ' Reads the stored exam row; zero rows mean the value is not a stored exam.
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM svToChucThi WHERE ID_thi=@ID_thi", P("@ID_thi", ID_thi))
            ' ID_he starts as the first argument and is replaced only when the exam row exists.
            ' For example, New(3, False, 0) with no exam 3 reads the rules of system 3.
            Dim ID_he As Integer = ID_thi
            If dt.Rows.Count > 0 Then
                Dim o As TochucThi = Doc(dt.Rows(0))
                ID_he = o.ID_he
                ' ID_phong_thi 0 matches every room in DanhSachSinhVienTheoPhongThi, so the exam
                ' comes with all of its candidates in list order (STT_ds_thi).
                For Each r As DataRow In DanhSachSinhVienTheoPhongThi(ID_thi, ID_phong_thi).Rows
                    o.dsChiTietSinhVien.Add(Doc_chi_tiet(r))
                Next
                ' Only a found exam is added, so Count is 1 or 0 after this constructor.
                mList.Add(o)
            End If
            ' Runs whether or not the exam was found, using the ID_he resolved above.
            mSo_lan_thi_lai = New GarviLin.MarkCore.Entity.QuyCheDiem(ID_he).So_lan_thi_lai
        End Sub

        ''' <summary>
        ''' Turns Nothing into DBNull.Value so SQL receives NULL. Tham_so and the detail writes pass
        ''' Nothing on purpose for an empty date or bag.
        ''' </summary>
        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' Converts a svToChucThi row. Every integer column needs a value, because CInt of a DBNull
        ''' throws. Only Ngay_thi may be NULL, and then it keeps its default.
        ''' </summary>
        Protected Shared Function Doc(ByVal r As DataRow) As TochucThi
            Dim o As New TochucThi
            o.ID_thi = CInt(r("ID_thi")) : o.ID_he = CInt(r("ID_he")) : o.ID_khoa = CInt(r("ID_khoa")) : o.Khoa_hoc = CInt(r("Khoa_hoc"))
            o.ID_chuyen_nganh = CInt(r("ID_chuyen_nganh")) : o.ID_mon = CInt(r("ID_mon")) : o.Hoc_ky = CInt(r("Hoc_ky")) : o.Nam_hoc = r("Nam_hoc").ToString()
            o.Lan_thi = CInt(r("Lan_thi")) : o.Dot_thi = CInt(r("Dot_thi")) : o.Ca_thi = CInt(r("Ca_thi")) : o.Gio_thi = r("Gio_thi").ToString()
            o.Tu_tiet = CInt(r("Tu_tiet")) : o.Den_tiet = CInt(r("Den_tiet"))
            If Not IsDBNull(r("Ngay_thi")) Then o.Ngay_thi = CDate(r("Ngay_thi"))
            Return o
        End Function

        ''' <summary>
        ''' Expects a row shaped by SQL_SV, which includes Ma_sv, Ho_ten, Ten_lop and Ngay_sinh.
        ''' ID_lop and Tui_so go through Val of the text, so NULL reads as 0, while the other
        ''' integer columns must be non-NULL. Ghi_chu_danh_phach is not read.
        ''' </summary>
        Protected Shared Function Doc_chi_tiet(ByVal r As DataRow) As TochucThiChiTiet
            Dim c As New TochucThiChiTiet
            c.ID_ds_thi = CInt(r("ID_ds_thi")) : c.ID_thi = CInt(r("ID_thi")) : c.ID_sv = CInt(r("ID_sv")) : c.ID_lop = CInt(Val(r("ID_lop").ToString()))
            c.ID_phong_thi = CInt(r("ID_phong_thi")) : c.STT_ds_thi = CInt(r("STT_ds_thi")) : c.So_bao_danh = r("So_bao_danh").ToString() : c.So_phach = r("So_phach").ToString()
            c.Tui_so = CInt(Val(r("Tui_so").ToString())) : c.Ky_hieu_thi = r("Ky_hieu_thi").ToString() : c.Ghi_chu_thi = r("Ghi_chu_thi").ToString()
            c.Hoc_ky_thi = CInt(r("Hoc_ky_thi")) : c.Nam_hoc_thi = r("Nam_hoc_thi").ToString() : c.Ma_sv = r("Ma_sv").ToString() : c.Ho_ten = r("Ho_ten").ToString() : c.Ten_lop = r("Ten_lop").ToString()
            If Not IsDBNull(r("Ngay_sinh")) Then c.Ngay_sinh = CDate(r("Ngay_sinh"))
            Return c
        End Function

#Region "The exams in hand"
        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' Index must lie in 0 to Count-1, otherwise the list throws.
        ''' </summary>
        Public Property ToChucThi(ByVal Index As Integer) As TochucThi
            Get
                Return mList(Index)
            End Get
            Set(ByVal value As TochucThi)
                mList(Index) = value
            End Set
        End Property

        Public ReadOnly Property So_lan_thi_lai As Integer
            Get
                Return mSo_lan_thi_lai
            End Get
        End Property

        Public Sub Add(ByVal o As TochucThi)
            mList.Add(o)
        End Sub

        ''' <summary>
        ''' Removing shifts the later exams down by one, so indexes a caller holds must be
        ''' refreshed.
        ''' </summary>
        Public Sub Remove(ByVal Index As Integer)
            mList.RemoveAt(Index)
        End Sub

        ''' <summary>
        ''' Linear search that returns the first exam with that ID_thi, or -1. Several unsaved exams
        ''' all carry ID_thi 0, and then the first of them is found.
        ''' </summary>
        Public Function Tim_idx(ByVal ID_thi As Integer) As Integer
            For i As Integer = 0 To mList.Count - 1
                If mList(i).ID_thi = ID_thi Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The subjects of the exams in hand.</summary>
        Public Function DanhSachMonToChucThi() As DataTable
            ' Built in memory, one row per exam in hand and in list order.
            Dim dt As New DataTable
            dt.Columns.Add("ID_thi", GetType(Integer)) : dt.Columns.Add("ID_mon", GetType(Integer)) : dt.Columns.Add("Ten_mon", GetType(String))
            dt.Columns.Add("Lan_thi", GetType(Integer)) : dt.Columns.Add("So_sv", GetType(Integer))
            For Each o As TochucThi In mList
                ' One scalar query per exam for the subject name; a missing subject gives "".
                ' So_sv counts the candidates held in memory, not the stored rows.
                dt.Rows.Add(o.ID_thi, o.ID_mon, If(UDB.ExecuteScalar("SELECT Ten_mon FROM svMonHoc WHERE ID_mon=@ID_mon", P("@ID_mon", o.ID_mon)), "").ToString(), o.Lan_thi, o.dsChiTietSinhVien.Count)
            Next
            Return dt
        End Function

        ''' <summary>Sets the time of the exam in hand; ID_thi &gt; 0 names the stored exam it is.</summary>
        Public Sub Update(ByVal ID_thi As Integer, ByVal Ca_thi As Integer, ByVal Ngay_thi As Date, ByVal Tu_tiet As Integer, ByVal Den_tiet As Integer, ByVal Gio_thi As String, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer)
            ' With no exam in hand the call does nothing. Nothing is written to the database here;
            ' TocChucThi stores the exam later.
            If mList.Count = 0 Then Exit Sub
            Dim o As TochucThi = mList(0)
            ' A value of 0 or less keeps the ID_thi the exam already has.
            If ID_thi > 0 Then o.ID_thi = ID_thi
            o.Ca_thi = Ca_thi : o.Ngay_thi = Ngay_thi : o.Tu_tiet = Tu_tiet : o.Den_tiet = Den_tiet : o.Gio_thi = Gio_thi
            o.ID_he = ID_he : o.ID_khoa = ID_khoa : o.Khoa_hoc = Khoa_hoc : o.ID_chuyen_nganh = ID_chuyen_nganh
        End Sub

        ''' <summary>Copies the exam notes of the grid rows (Ghi_chu_thi, Ky_hieu_thi) into the candidates of the exam in hand.</summary>
        Public Sub Fill_GhiChu(ByVal dv As DataView, ByVal ID_thi As Integer)
            ' Returns quietly with no exam in hand or no view.
            If mList.Count = 0 OrElse dv Is Nothing Then Exit Sub
            Dim o As TochucThi = mList(0)
            For i As Integer = 0 To dv.Count - 1
                ' ID_sv must be non-NULL in every row. Rows whose student is not a candidate of
                ' the exam are skipped.
                Dim k As Integer = o.dsChiTietSinhVien.Tim_sinh_vien(CInt(dv(i)("ID_sv")))
                If k < 0 Then Continue For
                ' Each column is copied only when the view has it, so a grid may carry either
                ' field or both.
                If dv.Table.Columns.Contains("Ghi_chu_thi") Then o.dsChiTietSinhVien(k).Ghi_chu_thi = dv(i)("Ghi_chu_thi").ToString()
                If dv.Table.Columns.Contains("Ky_hieu_thi") Then o.dsChiTietSinhVien(k).Ky_hieu_thi = dv(i)("Ky_hieu_thi").ToString()
            Next
        End Sub

        ''' <summary>
        ''' Stores the exam in hand at Index: the exam row (new when it has no ID_thi, else updated), its
        ''' candidates in the order asked (0 code, 1 name) without those barred when asked, spread
        ''' over the rooms ticked in dtPhong (Chon) up to their seats, or So_sv a room when given.
        ''' </summary>
        Public Sub TocChucThi(ByVal Index As Integer, ByVal Ngay_thi As Date, ByVal Ca_thi As Integer, ByVal Tu_tiet As Integer, ByVal Gio_thi As String, ByVal So_phong As Integer, ByVal So_sv As String, ByVal Order As Integer, ByVal ID_thi As Integer, ByVal As_update As Boolean, ByVal dtPhong As DataTable, ByVal Xep_phong As Integer, ByVal Loai_sv_khong_du_dk As Boolean)
            ' The exam's time is set from the arguments, but Den_tiet keeps the value already on
            ' the object.
            Dim o As TochucThi = mList(Index)
            If ID_thi > 0 Then o.ID_thi = ID_thi
            o.Ngay_thi = Ngay_thi : o.Ca_thi = Ca_thi : o.Tu_tiet = Tu_tiet : o.Gio_thi = Gio_thi
            ' An exam with ID_thi 0 is inserted, and RETURNING gives its new key, which the
            ' candidate and room rows below need. Otherwise the stored row is overwritten from the
            ' object.
            If o.ID_thi = 0 Then
                o.ID_thi = CInt(UDB.ExecuteScalar("INSERT INTO svToChucThi (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_mon, Hoc_ky, Nam_hoc, Lan_thi, Dot_thi, Ngay_thi, Ca_thi, Gio_thi, Tu_tiet, Den_tiet) " & _
                    "VALUES (@ID_he, @ID_khoa, @Khoa_hoc, @ID_chuyen_nganh, @ID_mon, @Hoc_ky, @Nam_hoc, @Lan_thi, @Dot_thi, @Ngay_thi, @Ca_thi, @Gio_thi, @Tu_tiet, @Den_tiet) RETURNING ID_thi", Tham_so(o)))
            Else
                Update_TochucThi(o, o.ID_thi)
            End If
            ' The removal and sorting below act on this copy, so dsChiTietSinhVien keeps all its
            ' members in their original order.
            Dim ds As New List(Of TochucThiChiTiet)
            For i As Integer = 0 To o.dsChiTietSinhVien.Count - 1
                ds.Add(o.dsChiTietSinhVien(i))
            Next
            If Loai_sv_khong_du_dk Then
                ' Barred candidates are left out of the stored list only; they stay in memory.
                Dim kt As DataTable = DanhSachKDDK_DuThi(o.ID_thi, o.ID_mon, o.Hoc_ky, o.Nam_hoc)
                ds.RemoveAll(Function(c) kt.Select("ID_sv=" & c.ID_sv).Length > 0)
            End If
            If Order = 1 Then
                ' Name order sorts on Ten: the last word of the name, then the full name. "Tran
                ' Thi Binh" sorts as "Binh Tran Thi Binh", so given names come first under the
                ' current culture's rules.
                ds.Sort(Function(a, b) String.Compare(Ten(a.Ho_ten), Ten(b.Ho_ten), StringComparison.CurrentCulture))
            Else
                ' Any Order other than 1 sorts by student code, character by character.
                ds.Sort(Function(a, b) String.Compare(a.Ma_sv, b.Ma_sv, StringComparison.Ordinal))
            End If
            ' The candidates and rooms are deleted before being inserted again. Stored rows whose
            ' students left the list, or who were barred above, are gone after this. Candidates go
            ' first, before the rooms they point to.
            UDB.Execute("DELETE FROM svToChucThiChiTiet WHERE ID_thi=@ID_thi", P("@ID_thi", o.ID_thi))
            UDB.Execute("DELETE FROM svToChucThiPhong WHERE ID_thi=@ID_thi", P("@ID_thi", o.ID_thi))
            Dim phong As New List(Of DataRow)
            If dtPhong IsNot Nothing Then
                For Each r As DataRow In dtPhong.Rows
                    ' Only live rows whose Chon reads "true" count; a Boolean True renders as
                    ' "True" and matches after ToLower.
                    If r.RowState <> DataRowState.Deleted AndAlso r("Chon").ToString().ToLower() = "true" Then phong.Add(r)
                Next
            End If
            ' Every room ticked is the exam's, the candidates spread over them in turn.
            Dim ID_phong As New List(Of Integer)
            ' Each ticked room is stored with So_sv 0, and its new ID_phong_thi is kept at the
            ' same position as the room in phong.
            For Each r As DataRow In phong
                ID_phong.Add(CInt(UDB.ExecuteScalar("INSERT INTO svToChucThiPhong (ID_thi, ID_phong, Ten_phong, So_sv) VALUES (@ID_thi, @ID_phong, @Ten_phong, 0) RETURNING ID_phong_thi", _
                    P("@ID_thi", o.ID_thi), P("@ID_phong", r("ID_phong")), P("@Ten_phong", r("Ten_phong")))))
            Next
            ' Val reads the text, so "30" gives 30, while "" or non-numeric text gives 0, meaning
            ' each room's own So_cho_thi is used.
            Dim moi_phong As Integer = CInt(Val(So_sv))
            Dim k As Integer = 0
            Dim ID_phong_thi As Integer = 0
            Dim con_cho As Integer = 0
            ' Candidates fill the rooms in turn. With rooms of 2 and 3 seats and 6 candidates, 1–2
            ' go to the first and 3–5 to the second. The 6th finds no further room and stays in
            ' the last one. A room of 0 seats takes one candidate before the next room opens. With
            ' no ticked room every candidate gets ID_phong_thi 0.
            For stt As Integer = 0 To ds.Count - 1
                If con_cho = 0 AndAlso k < phong.Count Then
                    con_cho = If(moi_phong > 0, moi_phong, CInt(phong(k)("So_cho_thi")))
                    ID_phong_thi = ID_phong(k)
                    k += 1
                End If
                Dim c As TochucThiChiTiet = ds(stt)
                ' The list number is the position after removal and sorting, starting at 1.
                c.ID_thi = o.ID_thi : c.ID_phong_thi = ID_phong_thi : c.STT_ds_thi = stt + 1
                ' A candidate with no exam term takes the exam's term and year.
                If c.Hoc_ky_thi = 0 Then c.Hoc_ky_thi = o.Hoc_ky
                If (c.Nam_hoc_thi & "") = "" Then c.Nam_hoc_thi = o.Nam_hoc
                Insert_TochucThiChiTiet(c)
                ' Seats count down only while any remain, which is what lets the last room absorb
                ' the overflow.
                If con_cho > 0 Then con_cho -= 1
            Next
            ' So_sv is recounted from the stored candidates, so it matches the rows actually
            ' inserted.
            UDB.Execute("UPDATE svToChucThiPhong p SET So_sv=(SELECT COUNT(*) FROM svToChucThiChiTiet c WHERE c.ID_phong_thi=p.ID_phong_thi) WHERE p.ID_thi=@ID_thi", P("@ID_thi", o.ID_thi))
        End Sub

        ''' <summary>
        ''' Puts the last word of the trimmed name before the whole name, so "Le Van Nam" gives "Nam
        ''' Le Van Nam". Nothing gives " ". This is the same shape as the OrderBy column of SQL_SV.
        ''' </summary>
        Protected Shared Function Ten(ByVal Ho_ten As String) As String
            Dim s() As String = (Ho_ten & "").Trim().Split(" "c)
            Return s(s.Length - 1) & " " & Ho_ten
        End Function

        ''' <summary>
        ''' Parameters in the order of the INSERT and UPDATE columns. A Ngay_thi still at
        ''' Date.MinValue is sent as Nothing, which P turns into NULL. Nothing for Nam_hoc or
        ''' Gio_thi is sent as "".
        ''' </summary>
        Protected Shared Function Tham_so(ByVal o As TochucThi) As SqlParameter()
            Return New SqlParameter() {P("@ID_he", o.ID_he), P("@ID_khoa", o.ID_khoa), P("@Khoa_hoc", o.Khoa_hoc), P("@ID_chuyen_nganh", o.ID_chuyen_nganh), P("@ID_mon", o.ID_mon), _
                P("@Hoc_ky", o.Hoc_ky), P("@Nam_hoc", If(o.Nam_hoc, "")), P("@Lan_thi", o.Lan_thi), P("@Dot_thi", o.Dot_thi), _
                P("@Ngay_thi", If(o.Ngay_thi = Date.MinValue, Nothing, CObj(o.Ngay_thi))), P("@Ca_thi", o.Ca_thi), P("@Gio_thi", If(o.Gio_thi, "")), P("@Tu_tiet", o.Tu_tiet), P("@Den_tiet", o.Den_tiet)}
        End Function
#End Region

#Region "Exams, rooms, candidates"
        ''' <summary>
        ''' Overwrites every column of the exam from the object; ID_thi is added after Tham_so's
        ''' list for the WHERE.
        ''' </summary>
        Public Function Update_TochucThi(ByVal o As TochucThi, ByVal ID_thi As Integer) As Integer
            Dim l As New List(Of SqlParameter)(Tham_so(o))
            l.Add(P("@ID_thi", ID_thi))
            Return UDB.Execute("UPDATE svToChucThi SET ID_he=@ID_he, ID_khoa=@ID_khoa, Khoa_hoc=@Khoa_hoc, ID_chuyen_nganh=@ID_chuyen_nganh, ID_mon=@ID_mon, Hoc_ky=@Hoc_ky, Nam_hoc=@Nam_hoc, " & _
                "Lan_thi=@Lan_thi, Dot_thi=@Dot_thi, Ngay_thi=@Ngay_thi, Ca_thi=@Ca_thi, Gio_thi=@Gio_thi, Tu_tiet=@Tu_tiet, Den_tiet=@Den_tiet WHERE ID_thi=@ID_thi", l.ToArray())
        End Function

        ''' <summary>
        ''' Candidates are deleted first, then rooms, then the exam. The value returned is only the
        ''' result of the last statement.
        ''' </summary>
        Public Function Delete_TochucThi(ByVal ID_thi As Integer) As Integer
            Delete_TochucThiChiTiet(ID_thi)
            Delete_ToChucThiTheoPhong(ID_thi)
            Return UDB.Execute("DELETE FROM svToChucThi WHERE ID_thi=@ID_thi", P("@ID_thi", ID_thi))
        End Function

        Public Function Delete_TochucThiChiTiet(ByVal ID_thi As Integer) As Integer
            Return UDB.Execute("DELETE FROM svToChucThiChiTiet WHERE ID_thi=@ID_thi", P("@ID_thi", ID_thi))
        End Function

        Public Function Delete_TochucThiChiTiet_SV(ByVal ID_thi As Integer, ByVal ID_sv As Integer) As Integer
            Return UDB.Execute("DELETE FROM svToChucThiChiTiet WHERE ID_thi=@ID_thi AND ID_sv=@ID_sv", P("@ID_thi", ID_thi), P("@ID_sv", ID_sv))
        End Function

        ''' <summary>
        ''' Removes the candidates of one room but leaves the room row and its So_sv as they were.
        ''' </summary>
        Public Function Delete_TochucThiChiTietPhongThi(ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer) As Integer
            Return UDB.Execute("DELETE FROM svToChucThiChiTiet WHERE ID_thi=@ID_thi AND ID_phong_thi=@ID_phong_thi", P("@ID_thi", ID_thi), P("@ID_phong_thi", ID_phong_thi))
        End Function

        Public Function Delete_ToChucThiTheoPhong(ByVal ID_thi As Integer) As Integer
            Return UDB.Execute("DELETE FROM svToChucThiPhong WHERE ID_thi=@ID_thi", P("@ID_thi", ID_thi))
        End Function

        ''' <summary>
        ''' Removes the room row only; its candidates keep their ID_phong_thi.
        ''' </summary>
        Public Function Delete_ToChucThiTheoPhong(ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer) As Integer
            Return UDB.Execute("DELETE FROM svToChucThiPhong WHERE ID_thi=@ID_thi AND ID_phong_thi=@ID_phong_thi", P("@ID_thi", ID_thi), P("@ID_phong_thi", ID_phong_thi))
        End Function

        ''' <summary>
        ''' Returns the new ID_ds_thi but does not write it back into c. A bag of 0 or less is
        ''' stored as NULL, and Nothing strings as "".
        ''' </summary>
        Public Function Insert_TochucThiChiTiet(ByVal c As TochucThiChiTiet) As Integer
            Return CInt(UDB.ExecuteScalar("INSERT INTO svToChucThiChiTiet (ID_thi, ID_sv, ID_phong_thi, STT_ds_thi, So_bao_danh, So_phach, Tui_so, Ky_hieu_thi, Ghi_chu_thi, Ghi_chu_danh_phach, Hoc_ky_thi, Nam_hoc_thi) " & _
                "VALUES (@ID_thi, @ID_sv, @ID_phong_thi, @STT, @SBD, @So_phach, @Tui_so, @Ky_hieu_thi, @Ghi_chu_thi, @Ghi_chu_danh_phach, @Hoc_ky_thi, @Nam_hoc_thi) RETURNING ID_ds_thi", _
                P("@ID_thi", c.ID_thi), P("@ID_sv", c.ID_sv), P("@ID_phong_thi", c.ID_phong_thi), P("@STT", c.STT_ds_thi), P("@SBD", If(c.So_bao_danh, "")), P("@So_phach", If(c.So_phach, "")), _
                P("@Tui_so", If(c.Tui_so > 0, CObj(c.Tui_so), Nothing)), P("@Ky_hieu_thi", If(c.Ky_hieu_thi, "")), P("@Ghi_chu_thi", If(c.Ghi_chu_thi, "")), P("@Ghi_chu_danh_phach", If(c.Ghi_chu_danh_phach, "")), _
                P("@Hoc_ky_thi", c.Hoc_ky_thi), P("@Nam_hoc_thi", If(c.Nam_hoc_thi, ""))))
        End Function

        ''' <summary>
        ''' Changes the room, order, number, code, bag and notes; the exam, student and exam term
        ''' stay as stored.
        ''' </summary>
        Public Function Update_TochucThiChiTiet(ByVal c As TochucThiChiTiet, ByVal ID_ds_thi As Integer) As Integer
            Return UDB.Execute("UPDATE svToChucThiChiTiet SET ID_phong_thi=@ID_phong_thi, STT_ds_thi=@STT, So_bao_danh=@SBD, So_phach=@So_phach, Tui_so=@Tui_so, Ky_hieu_thi=@Ky_hieu_thi, Ghi_chu_thi=@Ghi_chu_thi, " & _
                "Ghi_chu_danh_phach=@Ghi_chu_danh_phach WHERE ID_ds_thi=@ID_ds_thi", P("@ID_phong_thi", c.ID_phong_thi), P("@STT", c.STT_ds_thi), P("@SBD", If(c.So_bao_danh, "")), _
                P("@So_phach", If(c.So_phach, "")), P("@Tui_so", If(c.Tui_so > 0, CObj(c.Tui_so), Nothing)), P("@Ky_hieu_thi", If(c.Ky_hieu_thi, "")), P("@Ghi_chu_thi", If(c.Ghi_chu_thi, "")), _
                P("@Ghi_chu_danh_phach", If(c.Ghi_chu_danh_phach, "")), P("@ID_ds_thi", ID_ds_thi))
        End Function

        ''' <summary>
        ''' The values go through P unchanged, so Nothing is stored as NULL here instead of "".
        ''' </summary>
        Public Function Update_TochucThiChiTiet_SBD_GhiChu(ByVal So_bao_danh As String, ByVal Ghi_chu_thi As String, ByVal Ky_hieu_thi As String, ByVal ID_ds_thi As Integer) As Integer
            Return UDB.Execute("UPDATE svToChucThiChiTiet SET So_bao_danh=@SBD, Ghi_chu_thi=@Ghi_chu, Ky_hieu_thi=@Ky_hieu WHERE ID_ds_thi=@ID_ds_thi", _
                P("@SBD", So_bao_danh), P("@Ghi_chu", Ghi_chu_thi), P("@Ky_hieu", Ky_hieu_thi), P("@ID_ds_thi", ID_ds_thi))
        End Function

        ''' <summary>
        ''' All four invigilator slots and So_sv are overwritten together.
        ''' </summary>
        Public Function Update_ToChucThiPhong(ByVal o As ToChucThiPhong, ByVal ID_phong_thi As Integer) As Integer
            Return UDB.Execute("UPDATE svToChucThiPhong SET ID_phong=@ID_phong, Ten_phong=@Ten_phong, So_sv=@So_sv, ID_giam_thi1=@G1, ID_giam_thi2=@G2, ID_giam_thi3=@G3, ID_giam_thi4=@G4 WHERE ID_phong_thi=@ID_phong_thi", _
                P("@ID_phong", o.ID_phong), P("@Ten_phong", If(o.Ten_phong, "")), P("@So_sv", o.So_sv), P("@G1", o.ID_giam_thi1), P("@G2", o.ID_giam_thi2), P("@G3", o.ID_giam_thi3), P("@G4", o.ID_giam_thi4), P("@ID_phong_thi", ID_phong_thi))
        End Function

        ''' <summary>The number of papers handed in, kept on the room.</summary>
        Public Function Update_TochucThi_SoBaiThi(ByVal So_bai_thi As Integer, ByVal ID_phong_thi As Integer) As Integer
            Return UDB.Execute("UPDATE svToChucThiPhong SET So_bai_thi=@So WHERE ID_phong_thi=@ID_phong_thi", P("@So", So_bai_thi), P("@ID_phong_thi", ID_phong_thi))
        End Function

        ''' <summary>
        ''' ID_khoa 0 matches any faculty. An empty table means no such exam exists for that term,
        ''' system, subject, attempt and round.
        ''' </summary>
        Public Function CheckExist_svTochucThi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal ID_mon As Integer, ByVal Lan_thi As Integer, ByVal Dot_thi As Integer) As DataTable
            Return UDB.SelectTable("SELECT * FROM svToChucThi WHERE Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND ID_he=@ID_he AND (ID_khoa=@ID_khoa OR @ID_khoa=0) AND ID_mon=@ID_mon AND Lan_thi=@Lan_thi AND Dot_thi=@Dot_thi", _
                P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_he", ID_he), P("@ID_khoa", ID_khoa), P("@ID_mon", ID_mon), P("@Lan_thi", Lan_thi), P("@Dot_thi", Dot_thi))
        End Function

        ''' <summary>
        ''' True when the student is already a candidate of the exam.
        ''' </summary>
        Public Function CheckExist_svTochucThiChiTiet(ByVal ID_thi As Integer, ByVal ID_sv As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svToChucThiChiTiet WHERE ID_thi=@ID_thi AND ID_sv=@ID_sv", P("@ID_thi", ID_thi), P("@ID_sv", ID_sv))) > 0
        End Function

        ''' <summary>Other exams in the same room on the same day and shift whose periods overlap.</summary>
        Public Function CheckExist_TheoPhongThi_svTochucThi(ByVal ID_thi As Integer, ByVal Ca_thi As Integer, ByVal Tu_tiet As Integer, ByVal Den_tiet As Integer, ByVal Ngay_thi As Date, ByVal ID_phong As Integer) As DataTable
            ' Period ranges overlap when each starts no later than the other ends: 1–3 and 3–5
            ' clash, while 1–3 and 4–6 do not. Dates are compared without their time, and the exam
            ' itself is left out by its ID_thi.
            Return UDB.SelectTable("SELECT t.*, p.ID_phong_thi, p.Ten_phong AS So_phong, m.Ky_hieu, m.Ten_mon, h.Ten_he, k.Ten_khoa, ca.Ten_ca, g1.Ho_ten AS Ten_giam_thi1, g2.Ho_ten AS Ten_giam_thi2, g3.Ho_ten AS Ten_giam_thi3 " & _
                "FROM svToChucThi t INNER JOIN svToChucThiPhong p ON p.ID_thi=t.ID_thi INNER JOIN svMonHoc m ON m.ID_mon=t.ID_mon LEFT JOIN svHe h ON h.ID_he=t.ID_he LEFT JOIN svKhoa k ON k.ID_khoa=t.ID_khoa LEFT JOIN svCaHoc ca ON ca.Ca=t.Ca_thi " & _
                "LEFT JOIN tkbGiaoVien g1 ON g1.ID_cb=p.ID_giam_thi1 LEFT JOIN tkbGiaoVien g2 ON g2.ID_cb=p.ID_giam_thi2 LEFT JOIN tkbGiaoVien g3 ON g3.ID_cb=p.ID_giam_thi3 " & _
                "WHERE t.ID_thi<>@ID_thi AND p.ID_phong=@ID_phong AND t.Ngay_thi::date=@Ngay_thi::date AND t.Ca_thi=@Ca_thi AND t.Tu_tiet<=@Den_tiet AND t.Den_tiet>=@Tu_tiet", _
                P("@ID_thi", ID_thi), P("@ID_phong", ID_phong), P("@Ngay_thi", Ngay_thi), P("@Ca_thi", Ca_thi), P("@Tu_tiet", Tu_tiet), P("@Den_tiet", Den_tiet))
        End Function

        ''' <summary>Other exams of the student on the same day and shift whose periods overlap.</summary>
        Public Function CheckExist_TheoSinhVien_svTochucThi(ByVal ID_thi As Integer, ByVal Ca_thi As Integer, ByVal Tu_tiet As Integer, ByVal Den_tiet As Integer, ByVal Ngay_thi As Date, ByVal ID_sv As Integer) As DataTable
            ' Same overlap test as the room check, applied to the exams in which the student is a
            ' candidate.
            Return UDB.SelectTable("SELECT t.ID_thi, m.Ky_hieu, m.Ten_mon, t.Lan_thi, t.Dot_thi, t.Ngay_thi, t.Ca_thi, t.Gio_thi, t.Tu_tiet, t.Den_tiet, p.Ten_phong, s.Ma_sv, s.Ho_ten, l.Ten_lop " & _
                "FROM svToChucThi t INNER JOIN svToChucThiChiTiet c ON c.ID_thi=t.ID_thi INNER JOIN svMonHoc m ON m.ID_mon=t.ID_mon LEFT JOIN svToChucThiPhong p ON p.ID_phong_thi=c.ID_phong_thi " & _
                "INNER JOIN svSinhVien s ON s.ID_sv=c.ID_sv LEFT JOIN svLop l ON l.ID_lop=s.ID_lop WHERE t.ID_thi<>@ID_thi AND c.ID_sv=@ID_sv AND t.Ngay_thi::date=@Ngay_thi::date AND t.Ca_thi=@Ca_thi AND t.Tu_tiet<=@Den_tiet AND t.Den_tiet>=@Tu_tiet", _
                P("@ID_thi", ID_thi), P("@ID_sv", ID_sv), P("@Ngay_thi", Ngay_thi), P("@Ca_thi", Ca_thi), P("@Tu_tiet", Tu_tiet), P("@Den_tiet", Den_tiet))
        End Function

        ''' <summary>The candidates of an exam barred from it (svDanhSachKhongThi of its subject and term).</summary>
        Public Function DanhSachKDDK_DuThi(ByVal ID_thi As Integer) As DataTable
            ' A NULL Duyet counts as approved. The primary key on ID_sv lets callers find a
            ' student by key, and it throws when a student is listed twice.
            Dim dt As DataTable = UDB.SelectTable("SELECT k.ID_sv, k.Ly_do FROM svToChucThi t INNER JOIN svDanhSachKhongThi k ON k.ID_mon=t.ID_mon AND k.Hoc_ky=t.Hoc_ky AND k.Nam_hoc=t.Nam_hoc " & _
                "WHERE t.ID_thi=@ID_thi AND COALESCE(k.Duyet,1)=1", P("@ID_thi", ID_thi))
            dt.PrimaryKey = New DataColumn() {dt.Columns("ID_sv")}
            dt.DefaultView.Sort = "ID_sv"
            Return dt
        End Function

        ''' <summary>
        ''' Takes the subject and term directly instead of reading them from svToChucThi. TocChucThi
        ''' uses this with the values of the exam in hand.
        ''' </summary>
        Protected Function DanhSachKDDK_DuThi(ByVal ID_thi As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Return UDB.SelectTable("SELECT ID_sv FROM svDanhSachKhongThi WHERE ID_mon=@ID_mon AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND COALESCE(Duyet,1)=1", P("@ID_mon", ID_mon), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>The rooms of an exam with its subject, date, shift ("Ca Sáng", "Ca Chiều", "Ca Tối") and periods, and their invigilators; the invigilator picker finds the names by position (the 17th column on).</summary>
        Public Function DanhSachPhongThi(ByVal ID_thi As Integer) As DataTable
            ' So_sv_thuc counts the stored candidates of the room, which can differ from the kept
            ' So_sv. Adding or moving a column before the invigilator names shifts the positions
            ' the picker relies on.
            Return UDB.SelectTable("SELECT p.ID_phong_thi, p.ID_thi, p.ID_phong, p.Ten_phong, p.So_sv, m.Ten_mon, t.Dot_thi, t.Ngay_thi, " & _
                "CASE t.Ca_thi WHEN 0 THEN 'Ca Sáng' WHEN 1 THEN 'Ca Chiều' ELSE 'Ca Tối' END AS Ca_thi, t.Tu_tiet, t.Den_tiet, t.Gio_thi, p.ID_giam_thi1, p.ID_giam_thi2, p.ID_giam_thi3, p.ID_giam_thi4, " & _
                "g1.Ho_ten AS Ten_giam_thi1, g2.Ho_ten AS Ten_giam_thi2, g3.Ho_ten AS Ten_giam_thi3, g4.Ho_ten AS Ten_giam_thi4, p.So_bai_thi, " & _
                "(SELECT COUNT(*) FROM svToChucThiChiTiet c WHERE c.ID_phong_thi=p.ID_phong_thi) AS So_sv_thuc FROM svToChucThiPhong p INNER JOIN svToChucThi t ON t.ID_thi=p.ID_thi LEFT JOIN svMonHoc m ON m.ID_mon=t.ID_mon " & _
                "LEFT JOIN tkbGiaoVien g1 ON g1.ID_cb=p.ID_giam_thi1 LEFT JOIN tkbGiaoVien g2 ON g2.ID_cb=p.ID_giam_thi2 LEFT JOIN tkbGiaoVien g3 ON g3.ID_cb=p.ID_giam_thi3 LEFT JOIN tkbGiaoVien g4 ON g4.ID_cb=p.ID_giam_thi4 " & _
                "WHERE p.ID_thi=@ID_thi ORDER BY p.Ten_phong, p.ID_phong_thi", P("@ID_thi", ID_thi))
        End Function

        ''' <summary>
        ''' Same result as DanhSachPhongThi.
        ''' </summary>
        Public Function Load_DanhsachPhongThi(ByVal ID_thi As Integer) As DataTable
            Return DanhSachPhongThi(ID_thi)
        End Function

        ''' <summary>
        ''' Ten is the text after the last space and Ho_dem the text before it: "Le Van Nam" gives
        ''' Ten "Nam" and Ho_dem "Le Van". So_bao_danh_excel is the number when the candidate number
        ''' is 1 to 9 digits, so "0123" gives 123 and "A12" gives 0. The text ends in a space so
        ''' callers can append their WHERE.
        ''' </summary>
        Protected Const SQL_SV As String = "SELECT c.*, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, s.ID_lop, l.Ten_lop, p.Ten_phong, " & _
            "regexp_replace(s.Ho_ten, '^.* ', '') AS Ten, regexp_replace(s.Ho_ten, ' ?[^ ]*$', '') AS Ho_dem, regexp_replace(s.Ho_ten, '^.* ', '') || ' ' || s.Ho_ten AS OrderBy, CAST(0 AS bit) AS Chon, CASE WHEN c.So_bao_danh ~ '^[0-9]{1,9}$' THEN c.So_bao_danh::int ELSE 0 END AS So_bao_danh_excel " & _
            "FROM svToChucThiChiTiet c INNER JOIN svSinhVien s ON s.ID_sv=c.ID_sv LEFT JOIN svLop l ON l.ID_lop=s.ID_lop LEFT JOIN svToChucThiPhong p ON p.ID_phong_thi=c.ID_phong_thi "

        ''' <summary>The candidates of the exam; of an exam in hand not stored yet (ID_thi 0), those picked for it.</summary>
        Public Function DanhSachSinhVienTheoDotThi(ByVal ID_thi As Integer) As DataTable
            ' Stored candidates come first, in list order.
            Dim dt As DataTable = UDB.SelectTable(SQL_SV & "WHERE c.ID_thi=@ID_thi ORDER BY c.STT_ds_thi", P("@ID_thi", ID_thi))
            ' A stored exam (ID_thi > 0) returns only its stored rows. For ID_thi 0 the first
            ' unsaved exam in hand adds its picked candidates, with room 0 and list numbers taken
            ' from their positions.
            Dim idx As Integer = If(ID_thi > 0, -1, Tim_idx(ID_thi))
            If idx < 0 Then Return dt
            For i As Integer = 0 To mList(idx).dsChiTietSinhVien.Count - 1
                Dim c As TochucThiChiTiet = mList(idx).dsChiTietSinhVien(i)
                Dim r As DataRow = dt.NewRow()
                r("ID_thi") = ID_thi : r("ID_sv") = c.ID_sv : r("ID_lop") = c.ID_lop : r("ID_phong_thi") = 0 : r("STT_ds_thi") = i + 1
                r("Ma_sv") = c.Ma_sv : r("Ho_ten") = c.Ho_ten : r("Ten_lop") = c.Ten_lop : r("OrderBy") = Ten(c.Ho_ten)
                r("So_bao_danh") = c.So_bao_danh : r("Ky_hieu_thi") = c.Ky_hieu_thi : r("Ghi_chu_thi") = c.Ghi_chu_thi : r("Hoc_ky_thi") = c.Hoc_ky_thi : r("Nam_hoc_thi") = c.Nam_hoc_thi : r("Chon") = False
                If c.Ngay_sinh <> Date.MinValue Then r("Ngay_sinh") = c.Ngay_sinh
                dt.Rows.Add(r)
            Next
            ' The added rows become Unchanged, so a caller tracking edits sees only changes made
            ' after loading.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' ID_phong_thi 0 means every room.
        ''' </summary>
        Public Function DanhSachSinhVienTheoPhongThi(ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer) As DataTable
            Return UDB.SelectTable(SQL_SV & "WHERE c.ID_thi=@ID_thi AND (c.ID_phong_thi=@ID_phong_thi OR @ID_phong_thi=0) ORDER BY c.STT_ds_thi", P("@ID_thi", ID_thi), P("@ID_phong_thi", ID_phong_thi))
        End Function

        Public Function Load_DanhsachSinhVien_PhongThi(ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer) As DataTable
            Return DanhSachSinhVienTheoPhongThi(ID_thi, ID_phong_thi)
        End Function

        ''' <summary>
        ''' Only one room, ordered by candidate number as text.
        ''' </summary>
        Public Function DanhSachSBDSoPhachTheoPhongThi(ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer) As DataTable
            Return UDB.SelectTable(SQL_SV & "WHERE c.ID_thi=@ID_thi AND c.ID_phong_thi=@ID_phong_thi ORDER BY c.So_bao_danh", P("@ID_thi", ID_thi), P("@ID_phong_thi", ID_phong_thi))
        End Function

        ''' <summary>The candidates by room then list order, with their bag (room 0: every room).</summary>
        Public Function DanhSachSinhVienDongTuiThi(ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer) As DataTable
            Return UDB.SelectTable(SQL_SV & "WHERE c.ID_thi=@ID_thi AND (c.ID_phong_thi=@ID_phong_thi OR @ID_phong_thi=0) ORDER BY p.Ten_phong, c.STT_ds_thi", P("@ID_thi", ID_thi), P("@ID_phong_thi", ID_phong_thi))
        End Function

        ''' <summary>
        ''' The candidates of one bag, ordered by sealing code; ID_phong_thi 0 covers all rooms.
        ''' </summary>
        Public Function DanhSachSinhVienTheoTuiThi(ByVal ID_thi As Integer, ByVal Tui_so As Integer, ByVal ID_phong_thi As Integer) As DataTable
            Return UDB.SelectTable(SQL_SV & "WHERE c.ID_thi=@ID_thi AND c.Tui_so=@Tui_so AND (c.ID_phong_thi=@ID_phong_thi OR @ID_phong_thi=0) ORDER BY c.So_phach", P("@ID_thi", ID_thi), P("@Tui_so", Tui_so), P("@ID_phong_thi", ID_phong_thi))
        End Function

        ''' <summary>
        ''' Same as DanhSachSinhVienTheoTuiThi across every room.
        ''' </summary>
        Public Function DanhSachSinhVienTheoTuiThi_HuongDan(ByVal ID_thi As Integer, ByVal Tui_so As Integer) As DataTable
            Return DanhSachSinhVienTheoTuiThi(ID_thi, Tui_so, 0)
        End Function

        ''' <summary>
        ''' Candidates without a bag are left out. The first and last codes are the MIN and MAX of
        ''' the code text.
        ''' </summary>
        Public Function DanhSachTuiThi(ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer) As DataTable
            Return UDB.SelectTable("SELECT c.Tui_so, COUNT(*) AS So_bai, MIN(c.So_phach) AS Tu_phach, MAX(c.So_phach) AS Den_phach FROM svToChucThiChiTiet c " & _
                "WHERE c.ID_thi=@ID_thi AND c.Tui_so IS NOT NULL AND (c.ID_phong_thi=@ID_phong_thi OR @ID_phong_thi=0) GROUP BY c.Tui_so ORDER BY c.Tui_so", P("@ID_thi", ID_thi), P("@ID_phong_thi", ID_phong_thi))
        End Function
#End Region

#Region "Candidate numbers, sealing codes, bags"
        ''' <summary>Numbers the candidates of the exam in hand (index): Ky_hieu and a running number from So_dau, by code (0) or name; barred candidates get none when asked.</summary>
        Public Sub LapSoBaoDanh(ByVal Index As Integer, ByVal So_dau As Integer, ByVal Order As Integer, ByVal Ky_hieu As String, ByVal Loai_sv_khong_du_dk As Boolean)
            ' The candidates come from DanhSachSinhVienTheoDotThi, so the exam's ID_thi decides
            ' between stored rows and the picked list.
            Dim o As TochucThi = mList(Index)
            Dim dt As DataTable = DanhSachSinhVienTheoDotThi(o.ID_thi)
            ' Numbers are set in the table first and then written.
            LapSoBaoDanhPhongThi(dt, So_dau, Order, Ky_hieu, Loai_sv_khong_du_dk)
            For Each r As DataRow In dt.Rows
                ' One UPDATE per candidate, keyed by ID_ds_thi; barred candidates are written with
                ' "".
                UDB.Execute("UPDATE svToChucThiChiTiet SET So_bao_danh=@SBD WHERE ID_ds_thi=@ID_ds_thi", P("@SBD", r("So_bao_danh").ToString()), P("@ID_ds_thi", r("ID_ds_thi")))
                ' Keeps the in-memory candidate in step, so a later TocChucThi stores the same
                ' number.
                Dim k As Integer = o.dsChiTietSinhVien.Tim_sinh_vien(CInt(r("ID_sv")))
                If k >= 0 Then o.dsChiTietSinhVien(k).So_bao_danh = r("So_bao_danh").ToString()
            Next
        End Sub

        ''' <summary>Numbers the rows of a candidate table in place.</summary>
        Public Sub LapSoBaoDanhPhongThi(ByVal dt As DataTable, ByVal So_dau As Integer, ByVal Order As Integer, ByVal Ky_hieu As String, ByVal Loai_sv_khong_du_dk As Boolean)
            ' Name order sorts on Ten and then Ho_dem; any other Order sorts by code. So_bao_danh
            ' is not a sort key, so writing it does not reorder the view during the loop.
            Dim dv As New DataView(dt, "", If(Order = 1, "Ten, Ho_dem", "Ma_sv"), DataViewRowState.CurrentRows)
            Dim kt As DataTable = Nothing
            ' The barred list comes from the exam of the first row, so all rows are taken to
            ' belong to one exam. An empty table skips the lookup.
            If Loai_sv_khong_du_dk AndAlso dt.Rows.Count > 0 Then kt = DanhSachKDDK_DuThi(CInt(dt.Rows(0)("ID_thi")))
            Dim n As Integer = So_dau
            For i As Integer = 0 To dv.Count - 1
                ' A barred candidate gets "" and uses no number. With So_dau 1 and Ky_hieu "K",
                ' candidates A, B (barred) and C get K1, "" and K2.
                If kt IsNot Nothing AndAlso kt.Select("ID_sv=" & dv(i)("ID_sv").ToString()).Length > 0 Then
                    dv(i)("So_bao_danh") = ""
                Else
                    dv(i)("So_bao_danh") = Ky_hieu & n.ToString()
                    n += 1
                End If
            Next
        End Sub

        ''' <summary>True when another candidate of the exam already holds the number.</summary>
        Public Function KiemTraSoBaoDanh(ByVal ID_thi As Integer, ByVal ID_ds_thi As Integer, ByVal So_bao_danh As String) As Boolean
            ' Empty numbers never count as taken. The candidate's own row (ID_ds_thi) is excluded,
            ' so re-saving his number is not a clash.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svToChucThiChiTiet WHERE ID_thi=@ID_thi AND ID_ds_thi<>@ID_ds_thi AND So_bao_danh=@SBD AND So_bao_danh<>''", _
                P("@ID_thi", ID_thi), P("@ID_ds_thi", ID_ds_thi), P("@SBD", So_bao_danh))) > 0
        End Function

        ''' <summary>
        ''' Seals the papers: room by room in list order, cut at So_sv_cat (the list starts after
        ''' that many), each paper gets Ky_hieu and a running sealing code from So_phach_tu, and the
        ''' papers go into bags of at most So_sv_max, a new bag for each room.
        ''' </summary>
        Public Sub DongTuiThi(ByVal dtPhong As DataTable, ByVal dtSV As DataTable, ByVal ID_thi As Integer, ByVal So_sv_max As Integer, ByVal So_sv_cat As Integer, ByVal So_phach_tu As Integer, ByVal Ky_hieu As String)
            ' No cut of the whole list, and codes are given room by room in each room's cut order.
            Dong_tui(dtPhong, dtSV, ID_thi, So_sv_max, So_sv_cat, So_phach_tu, Ky_hieu, False)
        End Sub

        ''' <summary>
        ''' By rule: the whole list is cut (So_sv_cat_theo_ds, at the head when Cat_dau) before the
        ''' rooms are cut, and sealing codes may be given before the list is shuffled.
        ''' </summary>
        Public Sub DongTuiThi_TheoQuyTac(ByVal dtPhong As DataTable, ByVal dtSV As DataTable, ByVal ID_thi As Integer, ByVal So_sv_max As Integer, ByVal So_sv_cat As Integer, ByVal So_sv_cat_theo_ds As Integer, ByVal So_phach_tu As Integer, ByVal Ky_hieu As String, ByVal Danh_phach_truoc As Boolean, ByVal Cat_dau As Boolean)
            ' A copy of the rows in list order. k = cut mod count. With Cat_dau the first k move
            ' to the end; otherwise the last k move to the front. For 10 rows and a cut of 3,
            ' Cat_dau starts at row 4, while without it k is 7 and the list starts at row 8. A cut
            ' of 13 acts like 3.
            Dim ds As New List(Of DataRow)(dtSV.Select("", "STT_ds_thi"))
            If So_sv_cat_theo_ds > 0 AndAlso ds.Count > 0 Then
                Dim k As Integer = So_sv_cat_theo_ds Mod ds.Count
                If Not Cat_dau Then k = ds.Count - k
                ds = ds.Skip(k).Concat(ds.Take(k)).ToList()
            End If
            ' The rotated rows go into a copy with the same columns, so dtSV is not changed,
            ' including So_phach written during pre-coding.
            Dim dt As DataTable = dtSV.Clone()
            For Each r As DataRow In ds
                dt.ImportRow(r)
            Next
            ' Dong_tui builds each room's list from the copy's row order, which is the rotated
            ' one. Its pre-coding pass sorts by STT_ds_thi again.
            Dong_tui(dtPhong, dt, ID_thi, So_sv_max, So_sv_cat, So_phach_tu, Ky_hieu, Danh_phach_truoc)
        End Sub

        ''' <summary>
        ''' The code counter and the bag counter run across all rooms, in dtPhong row order. Each
        ''' room opens a new bag. Rooms of 5 and 3 candidates, So_sv_max 2 and So_phach_tu 100 with
        ''' Ky_hieu "P" give bags 1 (P100, P101), 2 (P102, P103) and 3 (P104), then 4 (P105, P106)
        ''' and 5 (P107).
        ''' </summary>
        Protected Sub Dong_tui(ByVal dtPhong As DataTable, ByVal dtSV As DataTable, ByVal ID_thi As Integer, ByVal So_sv_max As Integer, ByVal So_sv_cat As Integer, ByVal So_phach_tu As Integer, ByVal Ky_hieu As String, ByVal Danh_phach_truoc As Boolean)
            Dim phach As Integer = So_phach_tu
            Dim tui As Integer = 0
            If Danh_phach_truoc Then
                For Each r As DataRow In dtSV.Select("", "STT_ds_thi")
                    ' With Khong_danh_phach_sv_vang set, a candidate whose Ky_hieu_thi is not
                    ' empty (absent) is skipped and uses no code, keeping whatever So_phach the
                    ' row already had.
                    If Not (Khong_danh_phach_sv_vang AndAlso r("Ky_hieu_thi").ToString() <> "") Then r("So_phach") = Ky_hieu & phach.ToString() : phach += 1
                Next
            End If
            For Each ph As DataRow In dtPhong.Rows
                Dim ds As New List(Of DataRow)
                For Each r As DataRow In dtSV.Rows
                    ' Candidates whose room is not in dtPhong are never written.
                    If CInt(r("ID_phong_thi")) = CInt(ph("ID_phong_thi")) Then ds.Add(r)
                Next
                If ds.Count = 0 Then Continue For
                ' Each room is rotated on its own: the first (cut mod count) candidates move to
                ' the end. A room of 5 with cut 7 reads 3, 4, 5, 1, 2.
                If So_sv_cat > 0 Then
                    Dim k As Integer = So_sv_cat Mod ds.Count
                    ds = ds.Skip(k).Concat(ds.Take(k)).ToList()
                End If
                Dim trong_tui As Integer = 0
                tui += 1
                For Each r As DataRow In ds
                    ' The bag is checked before placing a paper, so a bag holds at most So_sv_max
                    ' papers. So_sv_max 0 keeps one bag per room.
                    If So_sv_max > 0 AndAlso trong_tui >= So_sv_max Then tui += 1 : trong_tui = 0
                    Dim so_phach As String = r("So_phach").ToString()
                    If Not Danh_phach_truoc Then
                        ' Without pre-coding, an absent candidate is written with "" when
                        ' Khong_danh_phach_sv_vang is set.
                        so_phach = ""
                        If Not (Khong_danh_phach_sv_vang AndAlso r("Ky_hieu_thi").ToString() <> "") Then so_phach = Ky_hieu & phach.ToString() : phach += 1
                    End If
                    ' One UPDATE per paper, also matched on ID_thi. Absent candidates still get
                    ' the bag number.
                    UDB.Execute("UPDATE svToChucThiChiTiet SET So_phach=@So_phach, Tui_so=@Tui_so WHERE ID_ds_thi=@ID_ds_thi AND ID_thi=@ID_thi", _
                        P("@So_phach", so_phach), P("@Tui_so", tui), P("@ID_ds_thi", r("ID_ds_thi")), P("@ID_thi", ID_thi))
                    trong_tui += 1
                Next
            Next
        End Sub
#End Region

#Region "Lists of a term"
        ''' <summary>The subjects the classes' programmes place in the term, with their exam if one is organised.</summary>
        Public Function Load_Danhsach_KeHoach_TochucThi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal dsID_lop As String) As DataTable
            ' The plan rows come from MonTinChi_BLL; two columns are added for the grid.
            Dim dt As DataTable = New MonTinChi_BLL().DanhSachMonLopKeHoach(Hoc_ky, Nam_hoc, 0, 0, dsID_lop)
            dt.Columns.Add("ID_thi", GetType(Integer))
            dt.Columns.Add("Chon", GetType(Boolean))
            For Each r As DataRow In dt.Rows
                r("Chon") = False
                ' One scalar query per subject. It finds the lowest ID_thi of any exam of that
                ' subject in the term, whatever its attempt or round. MIN over no rows gives
                ' DBNull, so ID_thi stays NULL.
                Dim o As Object = UDB.ExecuteScalar("SELECT MIN(ID_thi) FROM svToChucThi WHERE ID_mon=@ID_mon AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", P("@ID_mon", r("ID_mon")), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
                If o IsNot Nothing AndAlso Not IsDBNull(o) Then r("ID_thi") = o
            Next
            Return dt
        End Function

        ''' <summary>The exams of a term by room (department and faculty 0: all).</summary>
        Public Function Load_DanhsachTochucThi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_bm As Integer, ByVal ID_khoa As Integer) As DataTable
            ' One row per room, and an exam with no room appears once with NULL room columns.
            ' So_sv_thi counts the stored candidates of that exam in that room. ID_bm and ID_khoa
            ' 0 drop their filter.
            Return UDB.SelectTable("SELECT false AS Chon, t.*, m.Ky_hieu, m.Ten_mon, k.Ten_khoa, h.Ten_he, cn.Chuyen_nganh, ca.Ten_ca, p.ID_phong_thi, p.ID_phong, p.Ten_phong, p.So_sv, p.So_bai_thi, " & _
                "p.ID_giam_thi1, p.ID_giam_thi2, p.ID_giam_thi3, p.ID_giam_thi4, g1.Ho_ten AS Ten_giam_thi1, g2.Ho_ten AS Ten_giam_thi2, g3.Ho_ten AS Ten_giam_thi3, g4.Ho_ten AS Ten_giam_thi4, " & _
                "(SELECT COUNT(*) FROM svToChucThiChiTiet c WHERE c.ID_thi=t.ID_thi AND c.ID_phong_thi=p.ID_phong_thi) AS So_sv_thi " & _
                "FROM svToChucThi t INNER JOIN svMonHoc m ON m.ID_mon=t.ID_mon LEFT JOIN svToChucThiPhong p ON p.ID_thi=t.ID_thi " & _
                "LEFT JOIN svKhoa k ON k.ID_khoa=t.ID_khoa LEFT JOIN svHe h ON h.ID_he=t.ID_he LEFT JOIN svChuyenNganh cn ON cn.ID_chuyen_nganh=t.ID_chuyen_nganh LEFT JOIN svCaHoc ca ON ca.Ca=t.Ca_thi " & _
                "LEFT JOIN tkbGiaoVien g1 ON g1.ID_cb=p.ID_giam_thi1 LEFT JOIN tkbGiaoVien g2 ON g2.ID_cb=p.ID_giam_thi2 LEFT JOIN tkbGiaoVien g3 ON g3.ID_cb=p.ID_giam_thi3 LEFT JOIN tkbGiaoVien g4 ON g4.ID_cb=p.ID_giam_thi4 " & _
                "WHERE t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc AND (m.ID_bm=@ID_bm OR @ID_bm=0) AND (t.ID_khoa=@ID_khoa OR @ID_khoa=0)", _
                P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_bm", ID_bm), P("@ID_khoa", ID_khoa))
        End Function

        ''' <summary>Each invigilator of the term with the rooms he watches.</summary>
        Public Function Load_DanhsachTochucThi_GiamThi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' The join matches one row per room whose slots name the lecturer, so So_buoi is his
            ' number of rooms even when he fills two slots of one room. The note lists "subject
            ' (room)" for each of them. Rooms with no invigilator are not counted.
            Return UDB.SelectTable("SELECT g.ID_cb, g.Ho_ten, COUNT(*) AS So_buoi, string_agg(m.Ten_mon || ' (' || p.Ten_phong || ')', '; ') AS Ghi_chu " & _
                "FROM svToChucThi t INNER JOIN svToChucThiPhong p ON p.ID_thi=t.ID_thi INNER JOIN svMonHoc m ON m.ID_mon=t.ID_mon " & _
                "INNER JOIN tkbGiaoVien g ON g.ID_cb IN (p.ID_giam_thi1, p.ID_giam_thi2, p.ID_giam_thi3, p.ID_giam_thi4) " & _
                "WHERE t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc GROUP BY g.ID_cb, g.Ho_ten ORDER BY g.Ho_ten", P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>True when the lecturer watches no other room on that day and shift from that period.</summary>
        Public Function ValidateTrungGiaoVien(ByVal ID_cb As Integer, ByVal Ngay_thi As Date, ByVal Ca_thi As Integer, ByVal Tu_tiet As Integer) As Boolean
            ' True when no stored exam on that date and shift, with an invigilator slot naming the
            ' lecturer, has periods covering Tu_tiet. An exam over periods 2–4 blocks a start at
            ' 3.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svToChucThi t INNER JOIN svToChucThiPhong p ON p.ID_thi=t.ID_thi WHERE @ID_cb IN (p.ID_giam_thi1, p.ID_giam_thi2, p.ID_giam_thi3, p.ID_giam_thi4) " & _
                "AND t.Ngay_thi::date=@Ngay_thi::date AND t.Ca_thi=@Ca_thi AND t.Tu_tiet<=@Tu_tiet AND t.Den_tiet>=@Tu_tiet", _
                P("@ID_cb", ID_cb), P("@Ngay_thi", Ngay_thi), P("@Ca_thi", Ca_thi), P("@Tu_tiet", Tu_tiet))) = 0
        End Function

        ''' <summary>Whether the lecturer teaches a credit class at that time (svLopTinChiLich: day of week, shift, periods).</summary>
        Public Function ValidateTrungGiaoVienLichHoc(ByVal ID_cb As Integer, ByVal Ngay_thi As Date, ByVal Thu As Integer, ByVal Ca_thi As Integer, ByVal Tu_tiet As Integer, ByVal Den_tiet As Integer) As Boolean
            ' True means the lecturer has a timetabled class at that time, the reverse sense of
            ' ValidateTrungGiaoVien. Thu is given apart from Ngay_thi, and the date must fall
            ' within the class's date range.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svLopTinChiLich l INNER JOIN svLopTinChi c ON c.ID_lop_tc=l.ID_lop_tc WHERE c.ID_cb=@ID_cb AND l.Thu=@Thu AND l.Ca_hoc=@Ca " & _
                "AND l.Tu_tiet<=@Den_tiet AND l.Den_tiet>=@Tu_tiet AND @Ngay::date BETWEEN l.Tu_ngay AND l.Den_ngay", _
                P("@ID_cb", ID_cb), P("@Thu", Thu), P("@Ca", Ca_thi), P("@Tu_tiet", Tu_tiet), P("@Den_tiet", Den_tiet), P("@Ngay", Ngay_thi))) > 0
        End Function

        ''' <summary>Students of the classes who paid the retake fee of a subject.</summary>
        Public Function Load_DSSV_DaNop_LePhi_ThiLai(ByVal dsID_lop As String, ByVal ID_mon As Integer) As DataTable
            ' dsID_lop is a comma-separated list of class ids such as "12,15"; Nothing becomes
            ' "0", which matches only class 0.
            Return UDB.SelectTable("SELECT f.* FROM svLePhiThiLai f INNER JOIN svSinhVien s ON s.ID_sv=f.ID_sv WHERE f.ID_mon=@ID_mon AND s.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[])", _
                P("@ID_mon", ID_mon), P("@dsID_lop", If(dsID_lop, "0")))
        End Function

        ''' <summary>
        ''' Chon is a constant false for ticking rows.
        ''' </summary>
        Public Function Load_ToChucThiPhucKhao_List(ByVal ID_thi As Integer) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, k.*, s.Ma_sv, s.Ho_ten FROM svToChucThiPhucKhao k INNER JOIN svSinhVien s ON s.ID_sv=k.ID_sv WHERE k.ID_thi=@ID_thi ORDER BY s.Ma_sv", P("@ID_thi", ID_thi))
        End Function

        ''' <summary>
        ''' All re-marking requests of the term's exams, grouped by subject name.
        ''' </summary>
        Public Function Load_ToChucThiPhucKhao_List_All(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, k.*, s.Ma_sv, s.Ho_ten, m.Ten_mon FROM svToChucThiPhucKhao k INNER JOIN svToChucThi t ON t.ID_thi=k.ID_thi INNER JOIN svSinhVien s ON s.ID_sv=k.ID_sv " & _
                "INNER JOIN svMonHoc m ON m.ID_mon=t.ID_mon WHERE t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc ORDER BY m.Ten_mon, s.Ma_sv", P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function
#End Region

#Region "Fee and study debts on the exam list"
        ''' <summary>Students of the classes with unpaid credit fees of a subject in the term (svNoHocPhi).</summary>
        Public Function TongHop_NoHocPhi_MonTinChi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_he As Integer, ByVal dsID_lop As String, ByVal ID_mon As Integer) As DataTable
            ' ID_mon 0 takes fees of every subject. Nothing for the class list becomes "0".
            Return UDB.SelectTable("SELECT n.*, s.Ma_sv, s.Ho_ten FROM svNoHocPhi n INNER JOIN svSinhVien s ON s.ID_sv=n.ID_sv WHERE n.Hoc_ky=@Hoc_ky AND n.Nam_hoc=@Nam_hoc " & _
                "AND (n.ID_mon=@ID_mon OR @ID_mon=0) AND s.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[])", P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@ID_mon", ID_mon), P("@dsID_lop", If(dsID_lop, "0")))
        End Function

        ''' <summary>
        ''' Sets the note on candidates of every exam in that term's attempt and round, not of one
        ''' exam. ID_sv 0 covers every candidate. Any earlier note is overwritten.
        ''' </summary>
        Protected Function Ghi_chu_dot(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Lan_thi As Integer, ByVal Dot_thi As Integer, ByVal ID_sv As Integer, ByVal Ghi_chu As String) As Integer
            Return UDB.Execute("UPDATE svToChucThiChiTiet c SET Ghi_chu_thi=@Ghi_chu FROM svToChucThi t WHERE t.ID_thi=c.ID_thi AND t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc AND t.Lan_thi=@Lan_thi AND t.Dot_thi=@Dot_thi AND (c.ID_sv=@ID_sv OR @ID_sv=0)", _
                P("@Ghi_chu", Ghi_chu), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Lan_thi", Lan_thi), P("@Dot_thi", Dot_thi), P("@ID_sv", ID_sv))
        End Function

        ''' <summary>
        ''' Writes the fee-debt note for the student, or for every candidate when ID_sv is 0.
        ''' </summary>
        Public Function Update_TochucThiChiTiet_GhiChuThi_NoHocPhiTinChi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Lan_thi As Integer, ByVal Dot_thi As Integer, ByVal ID_sv As Integer) As Integer
            Return Ghi_chu_dot(Hoc_ky, Nam_hoc, Lan_thi, Dot_thi, ID_sv, "Nợ học phí")
        End Function

        ''' <summary>
        ''' Writes "", which clears any note the candidate had, not only the fee-debt one.
        ''' </summary>
        Public Function Update_TochucThiChiTiet_GhiChuThi_GachNoHocPhi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Lan_thi As Integer, ByVal Dot_thi As Integer, ByVal ID_sv As Integer) As Integer
            Return Ghi_chu_dot(Hoc_ky, Nam_hoc, Lan_thi, Dot_thi, ID_sv, "")
        End Function

        ''' <summary>Every candidate of the round owing fees (svNoHocPhi of the term) gets the note.</summary>
        Public Function Update_TochucThiChiTiet_GhiChuThi_NoHocPhiNienChe(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Lan_thi As Integer, ByVal Dot_thi As Integer) As Integer
            ' Only sets the note. Candidates who no longer owe keep an earlier note until
            ' GachNoHocPhi clears it.
            Return UDB.Execute("UPDATE svToChucThiChiTiet c SET Ghi_chu_thi='Nợ học phí' FROM svToChucThi t WHERE t.ID_thi=c.ID_thi AND t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc AND t.Lan_thi=@Lan_thi AND t.Dot_thi=@Dot_thi " & _
                "AND EXISTS (SELECT 1 FROM svNoHocPhi n WHERE n.ID_sv=c.ID_sv AND n.Hoc_ky=@Hoc_ky AND n.Nam_hoc=@Nam_hoc)", P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Lan_thi", Lan_thi), P("@Dot_thi", Dot_thi))
        End Function

        ''' <summary>Candidates of the exam barred by their marks get the note and the symbol.</summary>
        Public Function Update_TochucThiChiTiet_GhiChuThi_NoHocTap(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_thi As Integer, ByVal ID_mon As Integer) As Integer
            ' A NULL Duyet counts as barred. Both the note and the symbol are overwritten, and
            ' other candidates are left as they are.
            Return UDB.Execute("UPDATE svToChucThiChiTiet c SET Ghi_chu_thi='Không đủ điều kiện dự thi', Ky_hieu_thi='KDT' WHERE c.ID_thi=@ID_thi " & _
                "AND EXISTS (SELECT 1 FROM svDanhSachKhongThi k WHERE k.ID_sv=c.ID_sv AND k.ID_mon=@ID_mon AND k.Hoc_ky=@Hoc_ky AND k.Nam_hoc=@Nam_hoc AND COALESCE(k.Duyet,1)=1)", _
                P("@ID_thi", ID_thi), P("@ID_mon", ID_mon), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function
#End Region
    End Class
End Namespace
