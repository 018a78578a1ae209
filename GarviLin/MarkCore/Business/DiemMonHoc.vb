Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>
    ''' The marks of one subject (ID_mon) for a list of students, in one attempt (Lan_hoc) and term:
    ''' its components and their weights, the component marks, attendance, exam and practical marks,
    ''' and the subject mark computed from them by the regulation of the system (QuyChe).
    ''' Marks are kept per student and subject in svDiem; the parts in svDiemThanhPhan, svDiemDanh,
    ''' svDiemThi, svDiemThucHanh; the computed subject mark of each exam attempt in svDiemHocPhan.
    ''' </summary>
    Partial Public Class DiemMonHoc
        ''' <summary>
        ''' The system ID. It builds the regulation (QuyCheDiem) and is passed on to the per-subject
        ''' instances that Save_DiemThiSinhVien creates, so their rounding rules match this
        ''' instance.
        ''' </summary>
        Protected mID_he As Integer
        ''' <summary>
        ''' The study attempt. It defaults to 1 and filters the component, attendance, exam and
        ''' subject-mark queries. Any value above 1 makes BangSinhVien set Hoc_lai to 1 for every
        ''' student, whatever the stored record says.
        ''' </summary>
        Protected mLan_hoc As Integer = 1
        ''' <summary>
        ''' The term and year are filters for attendance, exam, practical and subject-mark rows. The
        ''' stored-weight query in Load_ThanhPhanDiem does not filter on them; it filters on the
        ''' study attempt only.
        ''' </summary>
        Protected mHoc_ky As Integer
        Protected mNam_hoc As String = ""
        ''' <summary>
        ''' Stays 0 when the instance is built from the system ID alone or by the per-student
        ''' constructor. With mID_sv set, that 0 is what sends Save_DiemThiLyThuyetVaThucHanh to
        ''' Save_DiemThiSinhVien.
        ''' </summary>
        Protected mID_mon As Integer
        ''' <summary>
        ''' The programme. When it is 0, Load_MonHoc accepts a programme row of any programme, and
        ''' BangSinhVien does not use it to fill a student's missing ID_dt.
        ''' </summary>
        Protected mID_dt As Integer
        ''' <summary>
        ''' Set only by the per-student constructor. dsID_sv appends it to the list of IDs, so that
        ''' student's records are queried even when no student list was given.
        ''' </summary>
        Protected mID_sv As Integer
        ''' <summary>
        ''' When above 0, Load_Diem loads this one svDiem record instead of all records of the
        ''' subject for the listed students.
        ''' </summary>
        Protected mID_diem As Integer
        ''' <summary>
        ''' The student list. Init replaces Nothing with an empty table; only the per-student and
        ''' system-only constructors leave it Nothing.
        ''' </summary>
        Protected mdtSinhVien As DataTable
        Protected mQuyChe As QuyCheDiem
        Protected mThanhPhan As New ThanhPhanDiemList
        ''' <summary>
        ''' The svDiem rows of the listed students. BangSinhVien stores row positions of this table
        ''' in idx_diem, so it is replaced only by Load_Diem, which each save calls again at its
        ''' end.
        ''' </summary>
        Protected mdtDiem As New DataTable
        ''' <summary>
        ''' The subject-mark formula text. It stays "" when the programme row has no formula joined
        ''' or when the subject falls back to the catalogue.
        ''' </summary>
        Protected mCong_thuc_TBCHP As String = ""
        Protected mCong_thuc_TBCBP As String = ""
        Protected mSo_hoc_trinh As Double
        Protected mMon_thuc_hanh As Boolean
        Protected mMon_ly_thuyet_thuc_hanh As Boolean
        Protected mMon_tot_nghiep As Boolean
        ''' <summary>
        ''' The mark scale. It defaults to 10 and is replaced only by a positive value from the
        ''' programme row, so a programme value of 0 or NULL keeps 10.
        ''' </summary>
        Protected mThang_nhap_diem As Double = 10
        ''' <summary>
        ''' Nothing means the parameter has not been read yet; see Don_vi_su_dung.
        ''' </summary>
        Protected mDon_vi_su_dung As String
        ' What the forms pushed since the last save, one entry per student.
        Protected mPush As New List(Of DiemPush)
        ''' <summary>
        ''' The moment the instance was created. TotalSeconds measures from here, so the time spent
        ''' in the constructor's loads counts too.
        ''' </summary>
        Protected mStart As DateTime = DateTime.Now
        ''' <summary>
        ''' Grows only inside Query and Exec. The direct UDB calls in Get_ID_diem, BangSinhVien and
        ''' the ID_diem constructor are not counted here and so fall into TotalSeconds_Process.
        ''' </summary>
        Protected mSeconds_Database As Double

        ''' <summary>
        ''' When set, Save_DiemThanhPhanVaDiemDanh runs Xet_dieu_kien_du_thi on every saved record.
        ''' Together with an empty push, it makes the save run on every svDiem record of the list.
        ''' </summary>
        Public Property Cap_nhat_dieu_kien_du_thi As Boolean
        ''' <summary>
        ''' When set, Save_DiemThanhPhanVaDiemDanh recomputes the subject mark of each saved record.
        ''' With nothing pushed, both saves recompute every svDiem record of the list.
        ''' </summary>
        Public Property Cap_nhat_diem_hoc_phan As Boolean
        Public Property Import_excel_diem_thi As Boolean

        ''' <summary>
        ''' Collects everything pushed for one student, subject and programme, so that the save
        ''' looks up or creates that student's svDiem record once and writes all parts against it.
        ''' </summary>
        Protected Class DiemPush
            ''' <summary>
            ''' The Diem of the first push with this key. Later pushes for the same key keep it, and
            ''' Get_ID_diem takes the student, subject, programme, term and year from it.
            ''' </summary>
            Public Diem As Diem
            ''' <summary>
            ''' Each pushed component mark is appended. Two pushes of the same component, test and
            ''' term are both written in order, so the second updates the row the first inserted and
            ''' the last value stays.
            ''' </summary>
            Public ThanhPhan As New List(Of DiemThanhPhan)
            ''' <summary>
            ''' The attendance, exam and practical entries hold only the latest push; a new push
            ''' replaces the earlier one.
            ''' </summary>
            Public DiemDanh As DiemDanh
            Public DiemThi As DiemThi
            Public DiemThucHanh As DiemThucHanh
        End Class

#Region "Constructors"
        ''' <summary>
        ''' Builds an instance with the default regulation and no subject. With mID_mon 0,
        ''' DanhSachThanhPhan loads the catalogue components on demand.
        ''' </summary>
        Public Sub New()
            mQuyChe = New QuyCheDiem()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
            ' The regulation depends only on the system, so every other constructor chains here
            ' first.
            mQuyChe = New QuyCheDiem(ID_he)
        End Sub

        ''' <summary>One student's marks in his programme (ID_dt); Nganh 0 is the first major.</summary>
        Public Sub New(ByVal ID_he As Integer, ByVal ID_sv As Integer, ByVal ID_dt As Integer, ByVal Nganh As Integer)
            ' Calls no Init, so no subject, components or svDiem rows are loaded. This form serves
            ' Load_DanhSachDiemThiSinhVien and the per-student save path, both of which need only
            ' mID_sv and mID_dt.
            Me.New(ID_he)
            mID_sv = ID_sv
            mID_dt = ID_dt
        End Sub

        ''' <summary>A subject of one programme for the students of a list.</summary>
        Public Sub New(ByVal ID_he As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal ID_dt As Integer, ByVal dtDanhSachSinhVien As DataTable)
            Me.New(ID_he)
            ' The programme is set before Init so that Load_MonHoc picks that programme's settings
            ' for the subject.
            mID_dt = ID_dt
            Init(Lan_hoc, Hoc_ky, Nam_hoc, ID_mon, dtDanhSachSinhVien)
        End Sub

        ''' <summary>One mark record (ID_diem) of a student in programme ID_dt.</summary>
        Public Sub New(ByVal ID_he As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal ID_diem As Integer, ByVal ID_dt As Double)
            Me.New(ID_he)
            ' CInt rounds the Double to the nearest integer, for example 12.0 becomes 12.
            mID_dt = CInt(ID_dt)
            ' Set before Init so that Load_Diem loads only this record.
            mID_diem = ID_diem
            ' The student list is built from the record itself: its student, programme, code and
            ' name. The LEFT JOIN keeps the row even when svSinhVien has no matching student.
            Dim dt As DataTable = UDB.SelectTable("SELECT d.ID_sv, d.ID_dt, s.Ma_sv, s.Ho_ten FROM svDiem d LEFT JOIN svSinhVien s ON s.ID_sv=d.ID_sv WHERE d.ID_diem=@ID_diem", New SqlParameter("@ID_diem", ID_diem))
            Init(Lan_hoc, Hoc_ky, Nam_hoc, ID_mon, dt)
        End Sub

        ''' <summary>A subject for the students of administrative classes (dsID_lop) or a list.</summary>
        Public Sub New(ByVal ID_he As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal dsID_lop As String, ByVal dtDanhSachSinhVien As DataTable, ByVal Nganh2 As Boolean)
            Me.New(ID_he)
            ' Only the study attempt, term, year, subject and list reach Init; the programme stays
            ' 0, so Load_MonHoc accepts the subject's row from any programme.
            Init(Lan_hoc, Hoc_ky, Nam_hoc, ID_mon, dtDanhSachSinhVien)
        End Sub

        ''' <summary>A subject taught in a credit class (ID_lop_tc of ID_mon_tc).</summary>
        Public Sub New(ByVal ID_he As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal dtDanhSachSinhVien As DataTable, ByVal Nganh2 As Boolean)
            Me.New(ID_he)
            Init(Lan_hoc, Hoc_ky, Nam_hoc, ID_mon, dtDanhSachSinhVien)
        End Sub

        ''' <summary>A subject for the candidates of an exam (ID_thi), of one room or one bag.</summary>
        Public Sub New(ByVal ID_he As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal ID_thi As Integer, ByVal ID_phong_thi As Integer, ByVal Tui_so As Integer, ByVal dtDanhSachSinhVien As DataTable)
            Me.New(ID_he)
            Init(Lan_hoc, Hoc_ky, Nam_hoc, ID_mon, dtDanhSachSinhVien)
        End Sub

        ''' <summary>
        ''' The order matters: the list must be stored first because Load_ThanhPhanDiem and
        ''' Load_Diem both build their filter from it through dsID_sv. Load_MonHoc runs first so the
        ''' scale is known before any grid is built.
        ''' </summary>
        Protected Sub Init(ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal dtDanhSachSinhVien As DataTable)
            mLan_hoc = Lan_hoc
            mHoc_ky = Hoc_ky
            mNam_hoc = Nam_hoc
            mID_mon = ID_mon
            ' A missing list becomes an empty table, so dsID_sv yields just "0" and the loaders
            ' find no records instead of failing.
            mdtSinhVien = If(dtDanhSachSinhVien, New DataTable)
            Load_MonHoc()
            Load_ThanhPhanDiem()
            Load_Diem()
        End Sub
#End Region

#Region "Properties"
        Public ReadOnly Property QuyChe As QuyCheDiem
            Get
                Return mQuyChe
            End Get
        End Property

        Public ReadOnly Property ThanhPhanDiem As ThanhPhanDiemList
            Get
                Return mThanhPhan
            End Get
        End Property

        Public ReadOnly Property Don_vi_su_dung As String
            Get
                ' The parameter is read at most once while the read returns something other than
                ' Nothing. A result of Nothing is read again on the next access.
                If mDon_vi_su_dung Is Nothing Then
                    mDon_vi_su_dung = New GarviLin.BLL.Business.ThamSoHeThong_BLL().Doc_tham_so("Don_vi_su_dung")
                End If
                Return mDon_vi_su_dung
            End Get
        End Property

        Public ReadOnly Property Cong_thuc_tinh_diem_TBCHP As String
            Get
                Return mCong_thuc_TBCHP
            End Get
        End Property

        Public ReadOnly Property So_hoc_trinh As Double
            Get
                Return mSo_hoc_trinh
            End Get
        End Property

        Public ReadOnly Property Mon_thuc_hanh As Boolean
            Get
                Return mMon_thuc_hanh
            End Get
        End Property

        Public ReadOnly Property Mon_ly_thuyet_thuc_hanh As Boolean
            Get
                Return mMon_ly_thuyet_thuc_hanh
            End Get
        End Property

        Public ReadOnly Property Mon_tot_nghiep As Boolean
            Get
                Return mMon_tot_nghiep
            End Get
        End Property

        ''' <summary>The highest mark that may be entered (the subject's scale, 10 by default).</summary>
        Public ReadOnly Property Thang_nhap_diem As Double
            Get
                Return mThang_nhap_diem
            End Get
        End Property

        Public ReadOnly Property TotalSeconds As Double
            Get
                ' The wall time since construction, rounded to 2 decimals. It includes database
                ' time, grid building and any time the caller held the instance.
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
                ' The two values are rounded separately, so their difference can come out slightly
                ' below zero. It is clamped at 0, for example when total and database time round
                ' to 1.00 and 1.01.
                Return Math.Max(0, TotalSeconds - TotalSeconds_Database)
            End Get
        End Property
#End Region

#Region "Loading"
        ''' <summary>
        ''' Builds the comma-separated ID list used by the "ID_sv = ANY(string_to_array(...))"
        ''' filters. It starts with "0" so the array is never empty. Deleted rows and NULL IDs are
        ''' skipped, and duplicates are kept, which ANY tolerates. Example: students 12 and 15 with
        ''' mID_sv 0 give "0,12,15".
        ''' </summary>
        Protected Function dsID_sv() As String
            Dim ds As New List(Of String)
            ds.Add("0")
            If mdtSinhVien IsNot Nothing AndAlso mdtSinhVien.Columns.Contains("ID_sv") Then
                For Each r As DataRow In mdtSinhVien.Rows
                    If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("ID_sv")) Then ds.Add(CInt(r("ID_sv")).ToString())
                Next
            End If
            ' The single student is appended even when the list already holds him; the duplicate
            ' does not change what ANY matches.
            If mID_sv > 0 Then ds.Add(mID_sv.ToString())
            Return String.Join(",", ds.ToArray())
        End Function

        ''' <summary>
        ''' Every read that should count as database time goes through here. The time around the UDB
        ''' call is added to mSeconds_Database.
        ''' </summary>
        Protected Function Query(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As DataTable
            Dim t As DateTime = DateTime.Now
            Dim dt As DataTable = UDB.SelectTable(SQL, Params)
            mSeconds_Database += (DateTime.Now - t).TotalSeconds
            Return dt
        End Function

        ''' <summary>
        ''' Same timing wrapper for writes. It returns what UDB.Execute returns, and callers here
        ''' ignore it.
        ''' </summary>
        Protected Function Exec(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As Integer
            Dim t As DateTime = DateTime.Now
            Dim n As Integer = UDB.Execute(SQL, Params)
            mSeconds_Database += (DateTime.Now - t).TotalSeconds
            Return n
        End Function

        ''' <summary>A column of a catalogue row as text, "" where the catalogue has no such column.</summary>
        Protected Shared Function Cot(ByVal r As DataRow, ByVal Ten As String) As String
            ' Lets the loader read catalogues whose svThanhPhanMon lacks the group or attendance
            ' columns. The "" that comes back becomes 0 through Val.
            If Not r.Table.Columns.Contains(Ten) Then Return ""
            Return r(Ten).ToString()
        End Function

        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            ' Turns Nothing into DBNull.Value, because ADO.NET treats a parameter whose Value is
            ' Nothing as not supplied. Callers can pass optional values such as a missing old mark
            ' straight in.
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>The subject as its programme sets it: credits, practical kind, scale, formula.</summary>
        Protected Sub Load_MonHoc()
            ' Reads one programme row for the subject. "@ID_dt=0" accepts any programme, and ORDER
            ' BY ID_dt LIMIT 1 then takes the lowest. COALESCE turns missing flags and scale into
            ' 0, so the CInt and CDbl calls below never meet NULL.
            Dim dt As DataTable = Query("SELECT c.So_hoc_trinh, COALESCE(c.Mon_thuc_hanh,0) AS Mon_thuc_hanh, COALESCE(c.Mon_ly_thuyet_thuc_hanh,0) AS Mon_ly_thuyet_thuc_hanh, " & _
                "COALESCE(c.Mon_tot_nghiep,0) AS Mon_tot_nghiep, COALESCE(c.Thang_nhap_diem,0) AS Thang_nhap_diem, f.Cong_thuc_tinh_diem_TBCHP AS Cong_thuc_TBCHP, f.Cong_thuc_tinh_diem_TBCBP AS Cong_thuc_TBCBP " & _
                "FROM svChuongTrinhDaoTaoChiTiet c LEFT JOIN svDiemCongThuc f ON f.ID_cong_thuc=c.ID_cong_thuc " & _
                "WHERE c.ID_mon=@ID_mon AND (c.ID_dt=@ID_dt OR @ID_dt=0) ORDER BY c.ID_dt LIMIT 1", P("@ID_mon", mID_mon), P("@ID_dt", mID_dt))
            ' When no programme lists the subject, only credits and the practical flag come from
            ' the subject catalogue. The theory-practical and graduation flags stay False, the
            ' scale stays 10 and both formulas stay "".
            If dt.Rows.Count = 0 Then
                dt = Query("SELECT So_hoc_trinh, COALESCE(HP_thuc_hanh,0) AS Mon_thuc_hanh FROM svMonHoc WHERE ID_mon=@ID_mon", P("@ID_mon", mID_mon))
                If dt.Rows.Count > 0 Then
                    ' Converting with the invariant culture and then Val reads a decimal point
                    ' regardless of the machine's culture, for example "2.5" gives 2.5. A NULL
                    ' converts to "", which Val reads as 0.
                    mSo_hoc_trinh = Val(Convert.ToString(dt.Rows(0)("So_hoc_trinh"), Globalization.CultureInfo.InvariantCulture))
                    mMon_thuc_hanh = CInt(dt.Rows(0)("Mon_thuc_hanh")) <> 0
                End If
                Exit Sub
            End If
            With dt.Rows(0)
                mSo_hoc_trinh = Val(Convert.ToString(.Item("So_hoc_trinh"), Globalization.CultureInfo.InvariantCulture))
                mMon_thuc_hanh = CInt(.Item("Mon_thuc_hanh")) <> 0
                mMon_ly_thuyet_thuc_hanh = CInt(.Item("Mon_ly_thuyet_thuc_hanh")) <> 0
                mMon_tot_nghiep = CInt(.Item("Mon_tot_nghiep")) <> 0
                ' A scale of 0, which is what COALESCE gives for a missing scale, leaves the
                ' default 10 in place.
                If CDbl(.Item("Thang_nhap_diem")) > 0 Then mThang_nhap_diem = CDbl(.Item("Thang_nhap_diem"))
                ' ToString on a DBNull gives "", so a programme row without a formula leaves both
                ' formulas empty.
                mCong_thuc_TBCHP = .Item("Cong_thuc_TBCHP").ToString()
                mCong_thuc_TBCBP = .Item("Cong_thuc_TBCBP").ToString()
            End With
        End Sub

        ''' <summary>
        ''' The components of the system's catalogue (svThanhPhanMon); a component is chosen when it
        ''' has a weight there or when marks of it are stored for these students in this subject,
        ''' and then takes the stored weights.
        ''' </summary>
        Protected Sub Load_ThanhPhanDiem()
            ' A fresh list, so a second call, such as from DanhSachThanhPhan, does not append the
            ' catalogue twice.
            mThanhPhan = New ThanhPhanDiemList
            Dim dt As DataTable = Query("SELECT * FROM svThanhPhanMon ORDER BY STT, ID_thanh_phan")
            ' One row per component already stored for these students in this subject and study
            ' attempt. MAX collapses different weights on different students' rows into one value
            ' per component; term and year are not filtered.
            Dim dtLuu As DataTable = Query("SELECT tp.ID_thanh_phan, MAX(tp.Ty_le) AS Ty_le, MAX(tp.Nhom_thanh_phan) AS Nhom_thanh_phan, MAX(tp.Ty_le_nhom) AS Ty_le_nhom " & _
                "FROM svDiemThanhPhan tp INNER JOIN svDiem d ON d.ID_diem=tp.ID_diem " & _
                "WHERE d.ID_mon=@ID_mon AND tp.Lan_hoc=@Lan_hoc AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) GROUP BY tp.ID_thanh_phan", _
                P("@ID_mon", mID_mon), P("@Lan_hoc", mLan_hoc), P("@dsID_sv", dsID_sv()))
            For Each r As DataRow In dt.Rows
                ' Skips a catalogue row whose ID_thanh_phan Tim_idx already finds in the list, so
                ' each component appears once, in catalogue order.
                If mThanhPhan.Tim_idx(CInt(r("ID_thanh_phan"))) >= 0 Then Continue For
                Dim o As New ThanhPhanDiem
                o.ID_thanh_phan = CInt(r("ID_thanh_phan"))
                o.Ky_hieu = r("Ky_hieu").ToString()
                o.Ten_thanh_phan = r("Ten_thanh_phan").ToString()
                o.Ty_le = Val(Convert.ToString(r("Ty_le"), Globalization.CultureInfo.InvariantCulture))
                o.Nhom_thanh_phan = CInt(Val(Cot(r, "Nhom_thanh_phan")))
                o.Ty_le_nhom = Val(Cot(r, "Ty_le_nhom"))
                o.Chuyen_can = Val(Cot(r, "Chuyen_can")) <> 0
                o.Thuc_hanh = Val(Cot(r, "Thuc_hanh")) <> 0
                o.STT = CInt(Val(r("STT").ToString()))
                ' The catalogue's choice: a component is in use when its weight or its group
                ' weight is positive.
                o.Checked = o.Ty_le > 0 OrElse o.Ty_le_nhom > 0
                Dim luu() As DataRow = dtLuu.Select("ID_thanh_phan=" & o.ID_thanh_phan)
                ' Once any stored mark exists for these students, the stored set replaces the
                ' catalogue's choice and weights. Example: catalogue A 30 and B 70, stored marks
                ' of A at 40 and C at 60 give A and C checked with 40 and 60, and B unchecked. A
                ' stored component absent from the catalogue is not added.
                If dtLuu.Rows.Count > 0 Then
                    o.Checked = luu.Length > 0
                    If luu.Length > 0 Then
                        o.Ty_le = Val(Convert.ToString(luu(0)("Ty_le"), Globalization.CultureInfo.InvariantCulture))
                        ' The group number goes through ToString and Val, so a NULL group becomes
                        ' 0.
                        o.Nhom_thanh_phan = CInt(Val(luu(0)("Nhom_thanh_phan").ToString()))
                        o.Ty_le_nhom = Val(Convert.ToString(luu(0)("Ty_le_nhom"), Globalization.CultureInfo.InvariantCulture))
                    End If
                End If
                mThanhPhan.Add(o)
            Next
        End Sub

        ''' <summary>The svDiem rows of these students in this subject.</summary>
        Protected Sub Load_Diem()
            If mID_diem > 0 Then
                ' Only the record the instance was built for, even if the list holds more
                ' students.
                mdtDiem = Query("SELECT * FROM svDiem WHERE ID_diem=@ID_diem", P("@ID_diem", mID_diem))
            Else
                ' All of these students' records of the subject, in any programme. Ordering by
                ' ID_diem makes BangSinhVien match each student to his oldest record.
                mdtDiem = Query("SELECT * FROM svDiem WHERE ID_mon=@ID_mon AND ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) ORDER BY ID_diem", _
                    P("@ID_mon", mID_mon), P("@dsID_sv", dsID_sv()))
            End If
        End Sub

        ''' <summary>All components with Chon = 1 for those in use (the component dialog edits it); made for a system alone (no subject), the catalogue's components.</summary>
        Public Function DanhSachThanhPhan() As DataTable
            ' A system-only instance loads the catalogue here on first use. Its ID list is just
            ' "0", so no stored marks are found and the catalogue weights alone set Chon.
            If mID_mon = 0 AndAlso mThanhPhan.Count = 0 Then Load_ThanhPhanDiem()
            ' The table is built fresh on each call from mThanhPhan. Edits made to it by a dialog
            ' do not change mThanhPhan.
            Dim dt As New DataTable
            dt.Columns.Add("Chon", GetType(Boolean))
            dt.Columns.Add("ID_thanh_phan", GetType(Integer))
            dt.Columns.Add("STT", GetType(Integer))
            dt.Columns.Add("Ky_hieu", GetType(String))
            dt.Columns.Add("Ten_thanh_phan", GetType(String))
            dt.Columns.Add("Ty_le", GetType(Double))
            dt.Columns.Add("Chuyen_can", GetType(Boolean))
            dt.Columns.Add("Thuc_hanh", GetType(Boolean))
            dt.Columns.Add("Nhom_thanh_phan", GetType(Integer))
            dt.Columns.Add("Ty_le_nhom", GetType(Double))
            For i As Integer = 0 To mThanhPhan.Count - 1
                With mThanhPhan(i)
                    dt.Rows.Add(.Checked, .ID_thanh_phan, .STT, .Ky_hieu, .Ten_thanh_phan, .Ty_le, .Chuyen_can, .Thuc_hanh, .Nhom_thanh_phan, .Ty_le_nhom)
                End With
            Next
            Return dt
        End Function

        ''' <summary>The components in use only.</summary>
        Public Function DanhSachThanhPhanChon() As DataTable
            Dim dt As DataTable = DanhSachThanhPhan()
            ' Walks backwards so RemoveAt does not shift rows not yet visited.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If Not CBool(dt.Rows(i)("Chon")) Then dt.Rows.RemoveAt(i)
            Next
            ' The remaining rows were all added in this call. AcceptChanges makes them Unchanged,
            ' so a caller's change tracking sees only its own edits.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>The note symbols of exam marks (absent, banned, ...).</summary>
        Public Function Load_DiemKyHieu_List() As DataTable
            ' The note symbols, sorted by symbol, as stored in svDiemKyHieu.
            Return Query("SELECT * FROM svDiemKyHieu ORDER BY Ky_hieu")
        End Function

        ''' <summary>The student columns of the list a mark grid starts from, one row per student.</summary>
        Protected Function BangSinhVien() As DataTable
            ' The columns do not depend on which list columns the caller supplied. A list column
            ' keeps its own type; a missing ID column is added as Integer and any other missing
            ' column as String.
            Dim dt As New DataTable
            For Each c As String In New String() {"ID_sv", "Ma_sv", "Ho_ten", "Ngay_sinh", "Ten_lop", "ID_lop", "ID_dt", "ID_dt2"}
                If mdtSinhVien IsNot Nothing AndAlso mdtSinhVien.Columns.Contains(c) Then
                    dt.Columns.Add(c, mdtSinhVien.Columns(c).DataType)
                ElseIf c = "ID_sv" OrElse c = "ID_lop" OrElse c = "ID_dt" OrElse c = "ID_dt2" Then
                    dt.Columns.Add(c, GetType(Integer))
                Else
                    dt.Columns.Add(c, GetType(String))
                End If
            Next
            For Each c As String In New String() {"ID_diem", "idx_diem", "Hoc_lai"}
                dt.Columns.Add(c, GetType(Integer))
            Next
            For Each c As String In New String() {"Ten_mon", "Ky_hieu", "Nam_hoc"}
                dt.Columns.Add(c, GetType(String))
            Next
            For Each c As String In New String() {"Lan_hoc", "Lan_thi", "Hoc_ky", "Thang_nhap_diem"}
                dt.Columns.Add(c, GetType(Integer))
            Next
            dt.Columns.Add("Locked", GetType(Boolean))
            dt.Columns.Add("Chon", GetType(Boolean))
            ' The name sort key: given name first ("Nguyễn Văn An" sorts as "An Nguyễn Văn An").
            dt.Columns.Add("Hoten_order", GetType(String))
            ' True for a student with a stored mark record (edit), False for one still to enter (add).
            dt.Columns.Add("status_edit", GetType(Boolean))
            ' Without a list the grid has its columns but no rows.
            If mdtSinhVien Is Nothing Then Return dt
            Dim dsID As New List(Of Integer)
            For Each r As DataRow In mdtSinhVien.Rows
                ' Deleted rows, a list without an ID_sv column and rows with a NULL ID are
                ' skipped. The student list may contain the same student twice, and only the first
                ' row of each student is kept.
                If r.RowState = DataRowState.Deleted OrElse Not mdtSinhVien.Columns.Contains("ID_sv") OrElse IsDBNull(r("ID_sv")) Then Continue For
                If dsID.Contains(CInt(r("ID_sv"))) Then Continue For
                dsID.Add(CInt(r("ID_sv")))
                Dim nr As DataRow = dt.NewRow()
                For Each c As String In New String() {"ID_sv", "Ma_sv", "Ho_ten", "Ngay_sinh", "Ten_lop", "ID_lop", "ID_dt", "ID_dt2"}
                    If mdtSinhVien.Columns.Contains(c) Then nr(c) = r(c)
                Next
                ' The programme is taken in order from the list, then this instance, then the
                ' programme of the student's administrative class in svLop, and finally 0. The
                ' class lookup bypasses Query and is not timed.
                If IsDBNull(nr("ID_dt")) AndAlso mID_dt > 0 Then nr("ID_dt") = mID_dt
                ' The second-major programme, 0 for a mark of the first programme.
                If IsDBNull(nr("ID_dt2")) Then nr("ID_dt2") = 0
                If IsDBNull(nr("ID_dt")) Then
                    Dim o As Object = UDB.ExecuteScalar("SELECT l.ID_dt FROM svSinhVien s INNER JOIN svLop l ON l.ID_lop=s.ID_lop WHERE s.ID_sv=@ID_sv", P("@ID_sv", nr("ID_sv")))
                    nr("ID_dt") = If(o Is Nothing OrElse IsDBNull(o), 0, o)
                End If
                ' Position -1 and ID 0 mean the student has no svDiem record yet. The grid loaders
                ' leave such rows empty and the save creates the record through Get_ID_diem.
                nr("idx_diem") = -1
                nr("ID_diem") = 0
                ' A study attempt above 1 always marks the student as retaking, even before a
                ' record exists.
                nr("Hoc_lai") = If(mLan_hoc > 1, 1, 0)
                nr("Locked") = False
                nr("Chon") = False
                nr("Lan_hoc") = mLan_hoc
                nr("Hoc_ky") = mHoc_ky
                nr("Nam_hoc") = mNam_hoc
                nr("Thang_nhap_diem") = mThang_nhap_diem
                nr("status_edit") = False
                ' The name is trimmed and split on single spaces. The last word is the given name,
                ' so a one-word name repeats itself: "An" sorts as "An An".
                Dim ten() As String = nr("Ho_ten").ToString().Trim().Split(" "c)
                nr("Hoten_order") = ten(ten.Length - 1) & " " & nr("Ho_ten").ToString()
                ' A linear scan over mdtDiem; the first match by student wins. The record's
                ' programme replaces the one from the list. Hoc_lai comes from the record only in
                ' study attempt 1.
                For i As Integer = 0 To mdtDiem.Rows.Count - 1
                    If CInt(mdtDiem.Rows(i)("ID_sv")) = CInt(nr("ID_sv")) Then
                        nr("idx_diem") = i
                        nr("ID_diem") = mdtDiem.Rows(i)("ID_diem")
                        nr("ID_dt") = mdtDiem.Rows(i)("ID_dt")
                        nr("Hoc_lai") = If(mLan_hoc > 1, 1, CInt(mdtDiem.Rows(i)("Hoc_lai")))
                        ' A stored lock on the record locks the whole row; later loaders can also
                        ' set Locked from component or attendance locks.
                        nr("Locked") = CInt(mdtDiem.Rows(i)("Locked")) <> 0
                        nr("status_edit") = True
                        Exit For
                    End If
                Next
                dt.Rows.Add(nr)
            Next
            ' Subject name and code are filled on every row after the loop. If the subject is not
            ' in svMonHoc they stay DBNull.
            Dim dtMon As DataTable = Query("SELECT Ten_mon, Ky_hieu FROM svMonHoc WHERE ID_mon=@ID_mon", P("@ID_mon", mID_mon))
            If dtMon.Rows.Count > 0 Then
                For Each r As DataRow In dt.Rows
                    r("Ten_mon") = dtMon.Rows(0)("Ten_mon")
                    r("Ky_hieu") = dtMon.Rows(0)("Ky_hieu")
                Next
            End If
            Return dt
        End Function

        ''' <summary>The other columns of the student list (candidate number, sealing code, ...) added to a mark grid by student.</summary>
        Protected Sub Them_cot_sinh_vien(ByVal dt As DataTable)
            ' Copies every list column the grid does not yet have, such as candidate numbers, onto
            ' the row of the same student. Grid columns with the same name keep the grid's values.
            If mdtSinhVien Is Nothing OrElse Not mdtSinhVien.Columns.Contains("ID_sv") Then Exit Sub
            Dim cot As New List(Of DataColumn)
            For Each c As DataColumn In mdtSinhVien.Columns
                If Not dt.Columns.Contains(c.ColumnName) Then cot.Add(c) : dt.Columns.Add(c.ColumnName, c.DataType)
            Next
            ' When the grid already has every list column, the row matching is skipped.
            If cot.Count = 0 Then Exit Sub
            For Each r As DataRow In dt.Rows
                For Each sv As DataRow In mdtSinhVien.Rows
                    ' For each grid row the list is scanned until its student is found, so the
                    ' cost grows with the grid rows times the list rows.
                    If sv.RowState = DataRowState.Deleted OrElse IsDBNull(sv("ID_sv")) OrElse CInt(sv("ID_sv")) <> CInt(r("ID_sv")) Then Continue For
                    For Each c As DataColumn In cot
                        r(c.ColumnName) = sv(c.ColumnName)
                    Next
                    Exit For
                Next
            Next
        End Sub

        ''' <summary>
        ''' The component marks of attempt Lan_kiem_tra with attendance, the process average
        ''' (TBCBP) and whether the student may sit the exam; one row per student.
        ''' </summary>
        Public Function Load_DanhSachDiemThanhPhan(ByVal Lan_kiem_tra As Integer) As DataView
            ' Starts from the student grid, adds attendance columns, one TP column per component
            ' and TBCBP, then fills them from three bulk queries matched per student.
            Dim dt As DataTable = BangSinhVien()
            For Each c As String In New String() {"idx_diem_danh"}
                dt.Columns.Add(c, GetType(Integer))
            Next
            dt.Columns.Add("So_tiet_nghi", GetType(Double))
            dt.Columns.Add("So_tiet_nghi_TH", GetType(Double))
            dt.Columns.Add("Thieu_bai_thuc_hanh", GetType(Boolean))
            dt.Columns.Add("Khong_thi_lan", GetType(Boolean))
            dt.Columns.Add("Khong_du_dieu_kien_thi", GetType(String))
            dt.Columns.Add("Locked_diem_TP", GetType(Boolean))
            dt.Columns.Add("Ghi_chu", GetType(String))
            For i As Integer = 0 To mThanhPhan.Count - 1
                ' One Double column per loaded component, named "TP" plus its ID, for example TP7.
                ' Unchecked components get a column too.
                dt.Columns.Add("TP" & mThanhPhan(i).ID_thanh_phan, GetType(Double))
            Next
            dt.Columns.Add("TBCBP", GetType(Double))
            ' Each of the three queries reads the whole list at once and is matched per row with
            ' DataTable.Select, so the grid needs three round trips instead of three per student.
            Dim dtTP As DataTable = Query("SELECT tp.* FROM svDiemThanhPhan tp INNER JOIN svDiem d ON d.ID_diem=tp.ID_diem WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) " & _
                "AND tp.Lan_kiem_tra=@Lan_kiem_tra AND tp.Lan_hoc=@Lan_hoc AND tp.Hoc_ky=@Hoc_ky AND tp.Nam_hoc=@Nam_hoc", _
                P("@ID_mon", mID_mon), P("@dsID_sv", dsID_sv()), P("@Lan_kiem_tra", Lan_kiem_tra), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            Dim dtDD As DataTable = Query("SELECT dd.* FROM svDiemDanh dd INNER JOIN svDiem d ON d.ID_diem=dd.ID_diem WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) " & _
                "AND dd.Lan_hoc=@Lan_hoc AND dd.Hoc_ky=@Hoc_ky AND dd.Nam_hoc=@Nam_hoc", _
                P("@ID_mon", mID_mon), P("@dsID_sv", dsID_sv()), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            ' A student counts as not eligible when svDanhSachKhongThi lists him for this subject,
            ' study attempt, term and year. The join is on student and subject, so it matches any
            ' of his svDiem records of the subject.
            Dim dtKT As DataTable = Query("SELECT d.ID_diem FROM svDanhSachKhongThi k INNER JOIN svDiem d ON d.ID_sv=k.ID_sv AND d.ID_mon=k.ID_mon WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) AND k.Lan_hoc=@Lan_hoc AND k.Hoc_ky=@Hoc_ky AND k.Nam_hoc=@Nam_hoc", _
                P("@ID_mon", mID_mon), P("@dsID_sv", dsID_sv()), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            For Each r As DataRow In dt.Rows
                ' Defaults are set before the ID_diem 0 skip, so students with no record still
                ' show no attendance, false flags and an empty eligibility mark.
                r("idx_diem_danh") = -1
                r("Thieu_bai_thuc_hanh") = False
                r("Khong_thi_lan") = False
                r("Khong_du_dieu_kien_thi") = ""
                r("Lan_thi") = Lan_kiem_tra
                Dim ID_diem As Integer = CInt(r("ID_diem"))
                If ID_diem = 0 Then Continue For
                Dim diem As New Dictionary(Of Integer, Double())
                ' A mark fills its TP column only when the component was loaded. The dictionary
                ' keeps mark, weight and group weight per component for Tinh_TBCBP; if one
                ' component appears twice, the later row wins. A locked component locks the whole
                ' row.
                For Each t As DataRow In dtTP.Select("ID_diem=" & ID_diem)
                    If dt.Columns.Contains("TP" & t("ID_thanh_phan").ToString()) Then r("TP" & t("ID_thanh_phan").ToString()) = t("Diem")
                    diem(CInt(t("ID_thanh_phan"))) = New Double() {CDbl(t("Diem")), CDbl(t("Ty_le")), CDbl(t("Ty_le_nhom"))}
                    If CInt(t("Locked")) <> 0 Then r("Locked") = True : r("Locked_diem_TP") = True
                Next
                ' Only the first attendance row is read, and 0 in idx_diem_danh is its position in
                ' that selection. Locked attendance also locks the row.
                Dim dd() As DataRow = dtDD.Select("ID_diem=" & ID_diem)
                If dd.Length > 0 Then
                    r("idx_diem_danh") = 0
                    r("So_tiet_nghi") = dd(0)("So_tiet_nghi")
                    r("So_tiet_nghi_TH") = dd(0)("So_tiet_nghi_TH")
                    r("Thieu_bai_thuc_hanh") = CInt(dd(0)("Thieu_bai_thuc_hanh")) <> 0
                    r("Khong_thi_lan") = CInt(dd(0)("Khong_thi_lan")) <> 0
                    r("Ghi_chu") = dd(0)("Ghi_chu")
                    If CInt(dd(0)("Locked")) <> 0 Then r("Locked") = True
                End If
                ' "x" marks a student barred from the exam; "" marks an eligible one.
                r("Khong_du_dieu_kien_thi") = If(dtKT.Select("ID_diem=" & ID_diem).Length > 0, "x", "")
                ' Tinh_TBCBP receives the mark, weight and group-weight triples gathered above.
                ' When it returns Nothing, TBCBP stays DBNull.
                Dim tb As Object = Tinh_TBCBP(diem)
                If tb IsNot Nothing Then r("TBCBP") = tb
            Next
            ' The list columns are added last, so they never overwrite computed columns.
            ' AcceptChanges then leaves every row Unchanged for the form to track its edits.
            Them_cot_sinh_vien(dt)
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        ''' <summary>
        ''' The exam and practical marks of exam attempt Lan_thi with the component marks of the
        ''' latest test, the process average and the subject mark on the 10 and 4 scales.
        ''' </summary>
        Public Function Load_DanhSachDiemThi(ByVal Lan_thi As Integer) As DataView
            Dim dt As DataTable = BangSinhVien()
            For Each c As String In New String() {"idx_diem_thi", "idx_diem_thuc_hanh"}
                dt.Columns.Add(c, GetType(Integer))
            Next
            For i As Integer = 0 To mThanhPhan.Count - 1
                dt.Columns.Add("TP" & mThanhPhan(i).ID_thanh_phan, GetType(Double))
            Next
            For Each c As String In New String() {"TBCBP", "Diem_thi", "Diem_thuc_hanh", "TB_diem_thi", "TBCMH", "Diem_so"}
                dt.Columns.Add(c, GetType(Double))
            Next
            For Each c As String In New String() {"Diem_chu", "Ghi_chu", "Ghi_chu_khac", "Du_lieu_tinh_diem", "Cong_thuc_tinh_diem"}
                dt.Columns.Add(c, GetType(String))
            Next
            dt.Columns.Add("Locked_diem_thi", GetType(Boolean))
            dt.Columns.Add("Locked_diem_thuc_hanh", GetType(Boolean))
            dt.Columns.Add("Locked_diem_TP", GetType(Boolean))
            dt.Columns.Add("KhongDuDKThi", GetType(String))
            ' 1 for a student sitting the exam again: an earlier attempt of this study round failed.
            dt.Columns.Add("Thi_lai", GetType(Integer))
            ' The ID list is built once and reused by all six queries.
            Dim dsSV As String = dsID_sv()
            ' The component marks of every test of this study attempt, regardless of term and
            ' year, ordered by test so that later tests come last.
            Dim dtTP As DataTable = Query("SELECT tp.* FROM svDiemThanhPhan tp INNER JOIN svDiem d ON d.ID_diem=tp.ID_diem WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) " & _
                "AND tp.Lan_hoc=@Lan_hoc ORDER BY tp.Lan_kiem_tra", P("@ID_mon", mID_mon), P("@dsID_sv", dsSV), P("@Lan_hoc", mLan_hoc))
            Dim dtThi As DataTable = Query("SELECT t.* FROM svDiemThi t INNER JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) " & _
                "AND t.Lan_thi=@Lan_thi AND t.Lan_hoc=@Lan_hoc AND t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc", _
                P("@ID_mon", mID_mon), P("@dsID_sv", dsSV), P("@Lan_thi", Lan_thi), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            Dim dtTH As DataTable = Query("SELECT t.* FROM svDiemThucHanh t INNER JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) " & _
                "AND t.Lan_thi=@Lan_thi AND t.Lan_hoc=@Lan_hoc AND t.Hoc_ky=@Hoc_ky AND t.Nam_hoc=@Nam_hoc", _
                P("@ID_mon", mID_mon), P("@dsID_sv", dsSV), P("@Lan_thi", Lan_thi), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            Dim dtHP As DataTable = Query("SELECT h.* FROM svDiemHocPhan h INNER JOIN svDiem d ON d.ID_diem=h.ID_diem WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) " & _
                "AND h.Lan_thi=@Lan_thi AND h.Lan_hoc=@Lan_hoc AND h.Hoc_ky=@Hoc_ky AND h.Nam_hoc=@Nam_hoc", _
                P("@ID_mon", mID_mon), P("@dsID_sv", dsSV), P("@Lan_thi", Lan_thi), P("@Lan_hoc", mLan_hoc), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
            ' Unlike the component grid, eligibility here is filtered by study attempt only, so a
            ' ban from any term of the study attempt shows.
            Dim dtKT As DataTable = Query("SELECT d.ID_diem FROM svDanhSachKhongThi k INNER JOIN svDiem d ON d.ID_sv=k.ID_sv AND d.ID_mon=k.ID_mon WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) AND k.Lan_hoc=@Lan_hoc", _
                P("@ID_mon", mID_mon), P("@dsID_sv", dsSV), P("@Lan_hoc", mLan_hoc))
            ' Records whose subject mark failed (Dat=0) in an earlier exam attempt of the same
            ' study attempt. Example: for Lan_thi 2, a failed attempt 1 gives Thi_lai 1. For
            ' Lan_thi 1 no attempt is earlier, so the value is always 0.
            Dim dtTL As DataTable = Query("SELECT DISTINCT h.ID_diem FROM svDiemHocPhan h INNER JOIN svDiem d ON d.ID_diem=h.ID_diem WHERE d.ID_mon=@ID_mon AND d.ID_sv = ANY(string_to_array(@dsID_sv, ',')::int[]) " & _
                "AND h.Lan_hoc=@Lan_hoc AND h.Lan_thi<@Lan_thi AND h.Dat=0", P("@ID_mon", mID_mon), P("@dsID_sv", dsSV), P("@Lan_hoc", mLan_hoc), P("@Lan_thi", Lan_thi))
            For Each r As DataRow In dt.Rows
                r("idx_diem_thi") = -1
                r("idx_diem_thuc_hanh") = -1
                r("Locked_diem_thi") = False
                r("Locked_diem_thuc_hanh") = False
                r("KhongDuDKThi") = ""
                r("Thi_lai") = 0
                r("Lan_thi") = Lan_thi
                ' The formula text goes on every row, including students without a record.
                r("Cong_thuc_tinh_diem") = mCong_thuc_TBCHP
                Dim ID_diem As Integer = CInt(r("ID_diem"))
                If ID_diem = 0 Then Continue For
                ' Rows are walked in test order, so each TP column ends with the mark of the
                ' latest test that has one for that component. Example: test 1 at 6 and test 2 at
                ' 8 show 8. A locked component sets only Locked_diem_TP, not Locked.
                For Each t As DataRow In dtTP.Select("ID_diem=" & ID_diem, "Lan_kiem_tra")
                    If dt.Columns.Contains("TP" & t("ID_thanh_phan").ToString()) Then r("TP" & t("ID_thanh_phan").ToString()) = t("Diem")
                    If CInt(t("Locked")) <> 0 Then r("Locked_diem_TP") = True
                Next
                Dim th() As DataRow = dtThi.Select("ID_diem=" & ID_diem)
                If th.Length > 0 Then
                    ' Only the first exam row is read, and 0 is its position in that selection.
                    r("idx_diem_thi") = 0
                    r("Diem_thi") = th(0)("Diem_thi")
                    r("Ghi_chu") = th(0)("Ghi_chu")
                    r("Ghi_chu_khac") = th(0)("Ghi_chu_khac")
                    r("Locked_diem_thi") = CInt(th(0)("Locked")) <> 0
                End If
                Dim tt() As DataRow = dtTH.Select("ID_diem=" & ID_diem)
                If tt.Length > 0 Then
                    r("idx_diem_thuc_hanh") = 0
                    r("Diem_thuc_hanh") = tt(0)("Diem_thuc_hanh")
                    r("Locked_diem_thuc_hanh") = CInt(tt(0)("Locked")) <> 0
                End If
                Dim hp() As DataRow = dtHP.Select("ID_diem=" & ID_diem)
                ' The stored subject mark fills TBCBP, the averaged exam mark (TB_diem_thi), the
                ' 10-scale mark (TBCMH), the 4-scale mark and the letter grade. Without a stored
                ' row they stay DBNull.
                If hp.Length > 0 Then
                    r("TBCBP") = hp(0)("TBCBP")
                    r("TB_diem_thi") = hp(0)("Diem_thi")
                    r("TBCMH") = hp(0)("TBCHP")
                    r("Diem_so") = hp(0)("Diem_so")
                    r("Diem_chu") = hp(0)("Diem_chu")
                    r("Du_lieu_tinh_diem") = hp(0)("Du_lieu_tinh_diem")
                End If
                r("KhongDuDKThi") = If(dtKT.Select("ID_diem=" & ID_diem).Length > 0, "x", "")
                r("Thi_lai") = If(dtTL.Select("ID_diem=" & ID_diem).Length > 0, 1, 0)
            Next
            Them_cot_sinh_vien(dt)
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        ''' <summary>
        ''' The exam marks of the one student of this instance: a row per subject of his programme
        ''' and exam attempt already entered, and an empty row (attempt 1, term to fill) for a
        ''' subject of the programme with no exam mark yet. The form enters the exam mark, its term,
        ''' year and attempt on each row.
        ''' </summary>
        Public Function Load_DanhSachDiemThiSinhVien() As DataView
            ' Subjects are those of mID_dt's programme plus any subject the student has a record
            ' for outside it; the latter have no credits or term. Each subject is joined to the
            ' student's lowest svDiem record in the programme, and to each exam row, with the
            ' practical and subject marks of the same attempt, term and year. A subject without an
            ' exam mark gives one row with attempt 1, term and year NULL, and status_edit False.
            Dim dt As DataTable = Query("WITH mon AS (" & _
                "SELECT ct.ID_mon, ct.So_hoc_trinh, ct.Ky_thu FROM svChuongTrinhDaoTaoChiTiet ct WHERE ct.ID_dt=@ID_dt " & _
                "UNION SELECT d.ID_mon, NULL::numeric, NULL::integer FROM svDiem d WHERE d.ID_sv=@ID_sv AND d.ID_dt=@ID_dt " & _
                "AND NOT EXISTS (SELECT 1 FROM svChuongTrinhDaoTaoChiTiet c2 WHERE c2.ID_dt=@ID_dt AND c2.ID_mon=d.ID_mon)) " & _
                "SELECT @ID_sv AS ID_sv, @ID_dt AS ID_dt, m.ID_mon, m.Ky_hieu, m.Ten_mon, mon.So_hoc_trinh, mon.Ky_thu, COALESCE(d.ID_diem, 0) AS ID_diem, " & _
                "CASE WHEN d.ID_diem IS NULL THEN -1 ELSE 0 END AS idx_diem, CASE WHEN t.ID_diem IS NULL THEN -1 ELSE 0 END AS idx_diem_thi, " & _
                "COALESCE(t.Lan_hoc, 1) AS Lan_hoc, COALESCE(t.Lan_thi, 1) AS Lan_thi, " & _
                "t.Hoc_ky AS Hoc_ky, t.Nam_hoc AS Nam_hoc, t.Hoc_ky AS Hoc_ky_thi, t.Nam_hoc AS Nam_hoc_thi, " & _
                "t.Diem_thi, th.Diem_thuc_hanh, COALESCE(t.Ghi_chu, '') AS Ghi_chu, COALESCE(t.Ghi_chu_khac, '') AS Ghi_chu_khac, " & _
                "h.TBCBP, h.Diem_thi AS TB_diem_thi, h.TBCHP AS TBCMH, h.Diem_so, h.Diem_chu, h.Du_lieu_tinh_diem, '' AS Cong_thuc_tinh_diem, " & _
                "COALESCE(d.Locked, 0)<>0 AS Locked, COALESCE(t.Locked, 0)<>0 AS Locked_diem_thi, COALESCE(th.Locked, 0)<>0 AS Locked_diem_thuc_hanh, " & _
                "t.ID_diem IS NOT NULL AS status_edit " & _
                "FROM mon INNER JOIN svMonHoc m ON m.ID_mon=mon.ID_mon " & _
                "LEFT JOIN svDiem d ON d.ID_diem=(SELECT MIN(x.ID_diem) FROM svDiem x WHERE x.ID_sv=@ID_sv AND x.ID_mon=mon.ID_mon AND x.ID_dt=@ID_dt) " & _
                "LEFT JOIN svDiemThi t ON t.ID_diem=d.ID_diem " & _
                "LEFT JOIN svDiemThucHanh th ON th.ID_diem=t.ID_diem AND th.Lan_thi=t.Lan_thi AND th.Lan_hoc=t.Lan_hoc AND th.Hoc_ky=t.Hoc_ky AND th.Nam_hoc=t.Nam_hoc " & _
                "LEFT JOIN svDiemHocPhan h ON h.ID_diem=t.ID_diem AND h.Lan_thi=t.Lan_thi AND h.Lan_hoc=t.Lan_hoc AND h.Hoc_ky=t.Hoc_ky AND h.Nam_hoc=t.Nam_hoc " & _
                "ORDER BY mon.Ky_thu NULLS LAST, m.Ky_hieu, t.Nam_hoc, t.Hoc_ky, t.Lan_hoc, t.Lan_thi", P("@ID_sv", mID_sv), P("@ID_dt", mID_dt))
            ' Clearing ReadOnly on every column lets the form write the exam mark, term, year and
            ' attempt into any row, including columns built from SQL expressions.
            For Each c As DataColumn In dt.Columns
                c.ReadOnly = False
            Next
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function
#End Region

#Region "Pushing and saving"
        ''' <summary>
        ''' The key is student, subject and programme, found by a linear scan of the pending pushes.
        ''' The first Diem pushed for a key is kept; a new key gets an empty entry. Example:
        ''' attendance and then a component mark for the same student land in one entry.
        ''' </summary>
        Protected Function Tim_push(ByVal objDiem As Diem) As DiemPush
            For Each x As DiemPush In mPush
                If x.Diem.ID_sv = objDiem.ID_sv AndAlso x.Diem.ID_mon = objDiem.ID_mon AndAlso x.Diem.ID_dt = objDiem.ID_dt Then Return x
            Next
            Dim n As New DiemPush
            n.Diem = objDiem
            mPush.Add(n)
            Return n
        End Function

        Public Sub Push_DiemDanh(ByVal Idx_diem As Integer, ByVal objDiem As Diem, ByVal Idx_diem_danh As Integer, ByVal objDiemDanh As DiemDanh)
            ' Replaces any attendance pushed earlier for this student since the last save.
            Tim_push(objDiem).DiemDanh = objDiemDanh
        End Sub

        Public Sub Push_DiemThanhPhan(ByVal Idx_diem As Integer, ByVal objDiem As Diem, ByVal objDiemThanhPhan As DiemThanhPhan)
            ' Appends, so every component and test pushed for the student is written by the next
            ' save.
            Tim_push(objDiem).ThanhPhan.Add(objDiemThanhPhan)
        End Sub

        Public Sub Push_DiemThiLyThuyet(ByVal Idx_diem As Integer, ByVal objDiem As Diem, ByVal Idx_diem_thi As Integer, ByVal objDiemThi As DiemThi)
            Tim_push(objDiem).DiemThi = objDiemThi
        End Sub

        Public Sub Push_DiemThiThucHanh(ByVal Idx_diem As Integer, ByVal objDiem As Diem, ByVal Idx_diem_thuc_hanh As Integer, ByVal objDiemThucHanh As DiemThucHanh)
            Tim_push(objDiem).DiemThucHanh = objDiemThucHanh
        End Sub

        ''' <summary>The student's svDiem row for the subject, created when missing.</summary>
        Protected Function Get_ID_diem(ByVal objDiem As Diem) As Integer
            ' The subject comes from the pushed Diem when it has one, otherwise from this
            ' instance.
            Dim ID_mon As Integer = If(objDiem.ID_mon > 0, objDiem.ID_mon, mID_mon)
            ' The lowest existing record for student, subject and programme is reused. Both calls
            ' bypass Query and Exec, so they are not counted as database time.
            Dim o As Object = UDB.ExecuteScalar("SELECT ID_diem FROM svDiem WHERE ID_sv=@ID_sv AND ID_mon=@ID_mon AND ID_dt=@ID_dt ORDER BY ID_diem LIMIT 1", _
                P("@ID_sv", objDiem.ID_sv), P("@ID_mon", ID_mon), P("@ID_dt", objDiem.ID_dt))
            If o IsNot Nothing AndAlso Not IsDBNull(o) Then Return CInt(o)
            ' When no record exists, one is inserted with the term, year, retake flag, unit and
            ' user of the pushed Diem; missing strings become "". RETURNING hands back the new ID
            ' in the same call.
            o = UDB.ExecuteScalar("INSERT INTO svDiem (ID_sv, ID_mon, ID_dt, Hoc_ky, Nam_hoc, Hoc_lai, ID_dv, UserName) VALUES (@ID_sv, @ID_mon, @ID_dt, @Hoc_ky, @Nam_hoc, @Hoc_lai, @ID_dv, @UserName) RETURNING ID_diem", _
                P("@ID_sv", objDiem.ID_sv), P("@ID_mon", ID_mon), P("@ID_dt", objDiem.ID_dt), P("@Hoc_ky", objDiem.Hoc_ky), P("@Nam_hoc", If(objDiem.Nam_hoc, "")), _
                P("@Hoc_lai", objDiem.Hoc_lai), P("@ID_dv", If(objDiem.ID_dv, "")), P("@UserName", If(objDiem.UserName, "")))
            Return CInt(o)
        End Function

        Protected Sub Ghi_log(ByVal Loai As String, ByVal Hanh_dong As String, ByVal ID_diem As Integer, ByVal ID_thanh_phan As Integer, ByVal Lan As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Diem_cu As Object, ByVal Diem_moi As Object, ByVal UserName As String)
            ' Writes one audit row per change, with old and new marks as text; a missing old mark
            ' is stored as NULL. Exam changes pass 0 as the component, and the time comes from the
            ' database's now().
            Exec("INSERT INTO svDiemLog (Loai, Hanh_dong, ID_diem, ID_thanh_phan, Lan, Lan_hoc, Hoc_ky, Nam_hoc, Diem_cu, Diem_moi, UserName, Thoi_gian) " & _
                "VALUES (@Loai, @Hanh_dong, @ID_diem, @ID_thanh_phan, @Lan, @Lan_hoc, @Hoc_ky, @Nam_hoc, @Diem_cu, @Diem_moi, @UserName, now())", _
                P("@Loai", Loai), P("@Hanh_dong", Hanh_dong), P("@ID_diem", ID_diem), P("@ID_thanh_phan", ID_thanh_phan), P("@Lan", Lan), P("@Lan_hoc", Lan_hoc), _
                P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Diem_cu", If(Diem_cu Is Nothing OrElse IsDBNull(Diem_cu), Nothing, Diem_cu.ToString())), _
                P("@Diem_moi", If(Diem_moi Is Nothing, Nothing, Diem_moi.ToString())), P("@UserName", If(UserName, "")))
        End Sub

        ''' <summary>
        ''' Writes the pushed component marks (-1 deletes) and attendance, then, as the flags ask,
        ''' the exam eligibility and the subject mark. With nothing pushed and a flag set, every
        ''' student of the list is recomputed from what is stored.
        ''' </summary>
        Public Sub Save_DiemThanhPhanVaDiemDanh()
            ' Collects the record of each push entry, in push order, for the eligibility and
            ' subject-mark steps after the writes.
            Dim dsID_diem As New List(Of Integer)
            For Each x As DiemPush In mPush
                Dim ID_diem As Integer = Get_ID_diem(x.Diem)
                dsID_diem.Add(ID_diem)
                For Each tp As DiemThanhPhan In x.ThanhPhan
                    ' The current row is found by the full key: record, component, test, study
                    ' attempt, term and year. A locked row is left untouched and not logged, but
                    ' its record is still recomputed below.
                    Dim dtCu As DataTable = Query("SELECT Diem, Locked FROM svDiemThanhPhan WHERE ID_diem=@ID_diem AND ID_thanh_phan=@ID_thanh_phan AND Lan_kiem_tra=@Lan_kiem_tra AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                        P("@ID_diem", ID_diem), P("@ID_thanh_phan", tp.ID_thanh_phan), P("@Lan_kiem_tra", tp.Lan_kiem_tra), P("@Lan_hoc", tp.Lan_hoc_TP), P("@Hoc_ky", tp.Hoc_ky_TP), P("@Nam_hoc", tp.Nam_hoc_TP))
                    If dtCu.Rows.Count > 0 AndAlso CInt(dtCu.Rows(0)("Locked")) <> 0 Then Continue For
                    ' A negative mark asks for deletion. If no row exists there is nothing to
                    ' delete.
                    If tp.Diem < 0 Then
                        If dtCu.Rows.Count > 0 Then Delete_DiemThanhPhan(ID_diem, tp.ID_thanh_phan, tp.Lan_kiem_tra, tp.Lan_hoc_TP, tp.Hoc_ky_TP, tp.Nam_hoc_TP, tp.UserName)
                    ElseIf dtCu.Rows.Count = 0 Then
                        ' The new mark is rounded to the regulation's component decimals, with a
                        ' negative setting treated as 0, and halves are rounded away from zero.
                        ' Example: 7.25 with 1 decimal is stored as 7.3. The log gets the pushed
                        ' value.
                        Exec("INSERT INTO svDiemThanhPhan (ID_diem, ID_thanh_phan, Lan_kiem_tra, Lan_hoc, Hoc_ky, Nam_hoc, Diem, Ty_le, Nhom_thanh_phan, Ty_le_nhom, Hash_code, UserName, DateModify) " & _
                            "VALUES (@ID_diem, @ID_thanh_phan, @Lan_kiem_tra, @Lan_hoc, @Hoc_ky, @Nam_hoc, @Diem, @Ty_le, @Nhom_thanh_phan, @Ty_le_nhom, @Hash_code, @UserName, now())", _
                            P("@ID_diem", ID_diem), P("@ID_thanh_phan", tp.ID_thanh_phan), P("@Lan_kiem_tra", tp.Lan_kiem_tra), P("@Lan_hoc", tp.Lan_hoc_TP), P("@Hoc_ky", tp.Hoc_ky_TP), _
                            P("@Nam_hoc", tp.Nam_hoc_TP), P("@Diem", Math.Round(tp.Diem, Math.Max(mQuyChe.ThanhPhan_lam_tron, 0), MidpointRounding.AwayFromZero)), P("@Ty_le", tp.Ty_le), P("@Nhom_thanh_phan", tp.Nhom_thanh_phan), _
                            P("@Ty_le_nhom", tp.Ty_le_nhom), P("@Hash_code", tp.Hash_code), P("@UserName", tp.UserName))
                        Ghi_log("ThanhPhan", "Them", ID_diem, tp.ID_thanh_phan, tp.Lan_kiem_tra, tp.Lan_hoc_TP, tp.Hoc_ky_TP, tp.Nam_hoc_TP, Nothing, tp.Diem, tp.UserName)
                    Else
                        Exec("UPDATE svDiemThanhPhan SET Diem=@Diem, Ty_le=@Ty_le, Nhom_thanh_phan=@Nhom_thanh_phan, Ty_le_nhom=@Ty_le_nhom, Hash_code=@Hash_code, UserName=@UserName, DateModify=now() " & _
                            "WHERE ID_diem=@ID_diem AND ID_thanh_phan=@ID_thanh_phan AND Lan_kiem_tra=@Lan_kiem_tra AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                            P("@ID_diem", ID_diem), P("@ID_thanh_phan", tp.ID_thanh_phan), P("@Lan_kiem_tra", tp.Lan_kiem_tra), P("@Lan_hoc", tp.Lan_hoc_TP), P("@Hoc_ky", tp.Hoc_ky_TP), _
                            P("@Nam_hoc", tp.Nam_hoc_TP), P("@Diem", Math.Round(tp.Diem, Math.Max(mQuyChe.ThanhPhan_lam_tron, 0), MidpointRounding.AwayFromZero)), P("@Ty_le", tp.Ty_le), P("@Nhom_thanh_phan", tp.Nhom_thanh_phan), _
                            P("@Ty_le_nhom", tp.Ty_le_nhom), P("@Hash_code", tp.Hash_code), P("@UserName", tp.UserName))
                        ' Logs an edit only when the stored mark differs from the pushed value,
                        ' which is compared before rounding.
                        If CDbl(dtCu.Rows(0)("Diem")) <> tp.Diem Then Ghi_log("ThanhPhan", "Sua", ID_diem, tp.ID_thanh_phan, tp.Lan_kiem_tra, tp.Lan_hoc_TP, tp.Hoc_ky_TP, tp.Nam_hoc_TP, dtCu.Rows(0)("Diem"), tp.Diem, tp.UserName)
                    End If
                Next
                If x.DiemDanh IsNot Nothing Then
                    With x.DiemDanh
                        ' Attendance is replaced as a whole: the old row is deleted, and a new one
                        ' is inserted only when some field carries data. A negative count means no
                        ' value. Example: both counts -1, both flags False and no note remove the
                        ' row and add nothing.
                        Delete_DiemDanh(ID_diem, .Lan_hoc_dd, .Hoc_ky_dd, .Nam_hoc_dd)
                        If .So_tiet_nghi >= 0 OrElse .So_tiet_nghi_TH >= 0 OrElse .Thieu_bai_thuc_hanh OrElse .Khong_thi_lan OrElse (.Ghi_chu & "") <> "" Then
                            Exec("INSERT INTO svDiemDanh (ID_diem, Lan_hoc, Hoc_ky, Nam_hoc, So_tiet_nghi, So_tiet_nghi_TH, Thieu_bai_thuc_hanh, Khong_thi_lan, Ghi_chu, UserName) " & _
                                "VALUES (@ID_diem, @Lan_hoc, @Hoc_ky, @Nam_hoc, @So_tiet_nghi, @So_tiet_nghi_TH, @Thieu_bai_thuc_hanh, @Khong_thi_lan, @Ghi_chu, @UserName)", _
                                P("@ID_diem", ID_diem), P("@Lan_hoc", .Lan_hoc_dd), P("@Hoc_ky", .Hoc_ky_dd), P("@Nam_hoc", .Nam_hoc_dd), _
                                P("@So_tiet_nghi", If(.So_tiet_nghi >= 0, CObj(.So_tiet_nghi), Nothing)), P("@So_tiet_nghi_TH", If(.So_tiet_nghi_TH >= 0, CObj(.So_tiet_nghi_TH), Nothing)), _
                                P("@Thieu_bai_thuc_hanh", If(.Thieu_bai_thuc_hanh, 1, 0)), P("@Khong_thi_lan", If(.Khong_thi_lan, 1, 0)), P("@Ghi_chu", If(.Ghi_chu, "")), P("@UserName", If(.UserName, "")))
                        End If
                    End With
                End If
            Next
            ' Pending pushes are cleared before recomputing, so a later save does not write them
            ' again.
            mPush.Clear()
            ' With nothing pushed and a recompute flag set, the records are reloaded and every
            ' svDiem record of the listed students, or the single record, is recomputed.
            If dsID_diem.Count = 0 AndAlso (Cap_nhat_dieu_kien_du_thi OrElse Cap_nhat_diem_hoc_phan) Then
                Load_Diem()
                For Each r As DataRow In mdtDiem.Rows
                    dsID_diem.Add(CInt(r("ID_diem")))
                Next
            End If
            ' Eligibility is checked before the subject mark for each record, one record at a
            ' time.
            For Each ID_diem As Integer In dsID_diem
                If Cap_nhat_dieu_kien_du_thi Then Xet_dieu_kien_du_thi(ID_diem)
                If Cap_nhat_diem_hoc_phan Then Tinh_diem_hoc_phan(ID_diem)
            Next
            ' Reloading makes mdtDiem include records that Get_ID_diem just created, so later
            ' grids match students to them.
            Load_Diem()
        End Sub

        ''' <summary>
        ''' Writes the pushed exam and practical marks (-1 with no note deletes) and recomputes the
        ''' subject mark of the attempt; with Cap_nhat_diem_hoc_phan and nothing pushed, of every
        ''' student of the list.
        ''' </summary>
        Public Sub Save_DiemThiLyThuyetVaThucHanh()
            ' A per-student instance has no subject of its own, so each pushed exam mark is saved
            ' by an instance of its own subject.
            If mID_mon = 0 AndAlso mID_sv > 0 Then
                Save_DiemThiSinhVien()
                Exit Sub
            End If
            Dim dsID_diem As New List(Of Integer)
            For Each x As DiemPush In mPush
                Dim ID_diem As Integer = Get_ID_diem(x.Diem)
                dsID_diem.Add(ID_diem)
                If x.DiemThi IsNot Nothing Then
                    With x.DiemThi
                        Dim dtCu As DataTable = Query("SELECT Diem_thi, Locked FROM svDiemThi WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                            P("@ID_diem", ID_diem), P("@Lan_thi", .Lan_thi), P("@Lan_hoc", .Lan_hoc_thi), P("@Hoc_ky", .Hoc_ky_thi), P("@Nam_hoc", .Nam_hoc_thi))
                        ' A locked exam row is left as it is: not rewritten, deleted or logged.
                        If dtCu.Rows.Count > 0 AndAlso CInt(dtCu.Rows(0)("Locked")) <> 0 Then
                        ' A negative mark with no note deletes the row. A negative mark with a
                        ' note, such as a symbol for absence, falls through and is saved as 0 with
                        ' the note.
                        ElseIf .Diem_thi < 0 AndAlso (.Ghi_chu & "") = "" Then
                            If dtCu.Rows.Count > 0 Then Delete_DiemThi(ID_diem, .Lan_thi, .Lan_hoc_thi, .Hoc_ky_thi, .Nam_hoc_thi, .UserName)
                        Else
                            ' The mark is clamped at 0 and rounded to the regulation's exam
                            ' decimals, away from zero. Example: 6.75 with 1 decimal gives 6.8.
                            Dim d As Double = Math.Round(Math.Max(.Diem_thi, 0), Math.Max(mQuyChe.Thi_lam_tron, 0), MidpointRounding.AwayFromZero)
                            If dtCu.Rows.Count = 0 Then
                                Exec("INSERT INTO svDiemThi (ID_diem, Lan_thi, Lan_hoc, Hoc_ky, Nam_hoc, Diem_thi, Ghi_chu, Ghi_chu_khac, Hash_code, UserName, DateModify) " & _
                                    "VALUES (@ID_diem, @Lan_thi, @Lan_hoc, @Hoc_ky, @Nam_hoc, @Diem_thi, @Ghi_chu, @Ghi_chu_khac, @Hash_code, @UserName, now())", _
                                    P("@ID_diem", ID_diem), P("@Lan_thi", .Lan_thi), P("@Lan_hoc", .Lan_hoc_thi), P("@Hoc_ky", .Hoc_ky_thi), P("@Nam_hoc", .Nam_hoc_thi), P("@Diem_thi", d), _
                                    P("@Ghi_chu", If(.Ghi_chu, "")), P("@Ghi_chu_khac", If(.Ghi_chu_khac, "")), P("@Hash_code", .Hash_code), P("@UserName", If(.UserName, "")))
                                Ghi_log("Thi", "Them", ID_diem, 0, .Lan_thi, .Lan_hoc_thi, .Hoc_ky_thi, .Nam_hoc_thi, Nothing, d, .UserName)
                            Else
                                Exec("UPDATE svDiemThi SET Diem_thi=@Diem_thi, Ghi_chu=@Ghi_chu, Ghi_chu_khac=@Ghi_chu_khac, Hash_code=@Hash_code, UserName=@UserName, DateModify=now() " & _
                                    "WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                                    P("@ID_diem", ID_diem), P("@Lan_thi", .Lan_thi), P("@Lan_hoc", .Lan_hoc_thi), P("@Hoc_ky", .Hoc_ky_thi), P("@Nam_hoc", .Nam_hoc_thi), P("@Diem_thi", d), _
                                    P("@Ghi_chu", If(.Ghi_chu, "")), P("@Ghi_chu_khac", If(.Ghi_chu_khac, "")), P("@Hash_code", .Hash_code), P("@UserName", If(.UserName, "")))
                                ' Here the old mark is compared with the rounded value, so a push
                                ' that rounds to the stored mark is not logged.
                                If CDbl(dtCu.Rows(0)("Diem_thi")) <> d Then Ghi_log("Thi", "Sua", ID_diem, 0, .Lan_thi, .Lan_hoc_thi, .Hoc_ky_thi, .Nam_hoc_thi, dtCu.Rows(0)("Diem_thi"), d, .UserName)
                            End If
                        End If
                    End With
                End If
                If x.DiemThucHanh IsNot Nothing Then
                    With x.DiemThucHanh
                        Dim dtCu As DataTable = Query("SELECT Locked FROM svDiemThucHanh WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                            P("@ID_diem", ID_diem), P("@Lan_thi", .Lan_thi_thuc_hanh), P("@Lan_hoc", .Lan_hoc_thuc_hanh), P("@Hoc_ky", .Hoc_ky_thuc_hanh), P("@Nam_hoc", .Nam_hoc_thuc_hanh))
                        ' Practical marks are replaced unless locked: the row is deleted and
                        ' re-inserted only for a mark of 0 or more, so a negative mark removes it.
                        ' No log is written.
                        If dtCu.Rows.Count = 0 OrElse CInt(dtCu.Rows(0)("Locked")) = 0 Then
                            Exec("DELETE FROM svDiemThucHanh WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                                P("@ID_diem", ID_diem), P("@Lan_thi", .Lan_thi_thuc_hanh), P("@Lan_hoc", .Lan_hoc_thuc_hanh), P("@Hoc_ky", .Hoc_ky_thuc_hanh), P("@Nam_hoc", .Nam_hoc_thuc_hanh))
                            If .Diem_thuc_hanh >= 0 Then
                                Exec("INSERT INTO svDiemThucHanh (ID_diem, Lan_thi, Lan_hoc, Hoc_ky, Nam_hoc, Diem_thuc_hanh, UserName) VALUES (@ID_diem, @Lan_thi, @Lan_hoc, @Hoc_ky, @Nam_hoc, @Diem, @UserName)", _
                                    P("@ID_diem", ID_diem), P("@Lan_thi", .Lan_thi_thuc_hanh), P("@Lan_hoc", .Lan_hoc_thuc_hanh), P("@Hoc_ky", .Hoc_ky_thuc_hanh), P("@Nam_hoc", .Nam_hoc_thuc_hanh), _
                                    P("@Diem", Math.Round(.Diem_thuc_hanh, Math.Max(mQuyChe.Thi_lam_tron, 0), MidpointRounding.AwayFromZero)), P("@UserName", If(.UserName, "")))
                            End If
                        End If
                    End With
                End If
            Next
            mPush.Clear()
            ' With nothing pushed, Cap_nhat_diem_hoc_phan widens the recompute to every svDiem
            ' record of the list.
            If dsID_diem.Count = 0 AndAlso Cap_nhat_diem_hoc_phan Then
                Load_Diem()
                For Each r As DataRow In mdtDiem.Rows
                    dsID_diem.Add(CInt(r("ID_diem")))
                Next
            End If
            ' The subject mark follows the exam marks always; the flag also recomputes the rest.
            For Each ID_diem As Integer In dsID_diem
                Tinh_diem_hoc_phan(ID_diem)
            Next
            ' Reloads mdtDiem so records created during this save are known to later grids.
            Load_Diem()
        End Sub

        ''' <summary>
        ''' The exam marks pushed for the one student of this instance, each of its own subject and
        ''' term: each is saved, and its subject mark computed, by the subject's own DiemMonHoc.
        ''' </summary>
        Protected Sub Save_DiemThiSinhVien()
            ' The pushes are copied and cleared first, so each entry is handed to exactly one
            ' sub-instance and none is left pending here.
            Dim ds As New List(Of DiemPush)(mPush)
            mPush.Clear()
            For Each x As DiemPush In ds
                Dim sv As New DataTable
                sv.Columns.Add("ID_sv", GetType(Integer))
                sv.Columns.Add("ID_dt", GetType(Integer))
                ' A one-row list of the student and the entry's programme is all the sub-instance
                ' needs for its queries.
                sv.Rows.Add(x.Diem.ID_sv, x.Diem.ID_dt)
                ' The study attempt comes from the exam push, or 1 without one; Math.Max turns 0
                ' into 1. Term and year come from the exam push when set, otherwise from the Diem.
                ' Example: Hoc_ky_thi 0 falls back to Diem.Hoc_ky.
                Dim Lan_hoc As Integer = If(x.DiemThi IsNot Nothing, x.DiemThi.Lan_hoc_thi, 1)
                Dim Hoc_ky As Integer = If(x.DiemThi IsNot Nothing AndAlso x.DiemThi.Hoc_ky_thi > 0, x.DiemThi.Hoc_ky_thi, x.Diem.Hoc_ky)
                Dim Nam_hoc As String = If(x.DiemThi IsNot Nothing AndAlso (x.DiemThi.Nam_hoc_thi & "") <> "", x.DiemThi.Nam_hoc_thi, x.Diem.Nam_hoc)
                ' The sub-instance loads the subject's settings, components and records. Its
                ' mID_mon is the entry's subject, and its save routes back here only when that
                ' subject ID is 0.
                Dim mon As New DiemMonHoc(mID_he, Math.Max(Lan_hoc, 1), Hoc_ky, Nam_hoc, x.Diem.ID_mon, x.Diem.ID_dt, sv)
                mon.Cap_nhat_diem_hoc_phan = Cap_nhat_diem_hoc_phan
                mon.mPush.Add(x)
                ' The sub-instance writes the exam and practical marks, recomputes the subject
                ' mark and reloads its own records.
                mon.Save_DiemThiLyThuyetVaThucHanh()
            Next
        End Sub
#End Region
    End Class
End Namespace
