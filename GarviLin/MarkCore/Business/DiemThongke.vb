Imports System.Data.SqlClient
Imports System.Globalization
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>
    ''' Counts of the students of each class (or faculty, cohort) by their classification in a
    ''' stored summary (svTongHopDiem) on the 4 or the 10 scale.
    ''' </summary>
    Partial Public Class DiemThongke
        Protected mID_he As Integer
        Protected mQuyChe As QuyCheDiem
        ''' <summary>
        ''' Classification bands of the 4 scale, filled by the ID_he constructor in the order
        ''' BangXepLoai returns its rows. After the parameterless constructor the list stays empty,
        ''' and the statistics then get no class columns.
        ''' </summary>
        Protected mXepLoai4 As New XepLoaiHocTapList
        ''' <summary>
        ''' Holds the same bands for the 10 scale; ThongKeXepLoaiHocTap uses them when Thang_diem is
        ''' 1.
        ''' </summary>
        Protected mXepLoai10 As New XepLoaiHocTapList
        ''' <summary>
        ''' Each call of ThongKeXepLoaiHocTap replaces this list, so it holds only the groups of the
        ''' last call, in the order they first appear.
        ''' </summary>
        Protected mxName As New List(Of String)
        ''' <summary>
        ''' Set at construction, so TotalSeconds measures the life of the object rather than a
        ''' single call.
        ''' </summary>
        Protected mStart As DateTime = DateTime.Now
        ''' <summary>
        ''' Adds up the database time of every call made on this object.
        ''' </summary>
        Protected mSeconds_Database As Double

        Public Sub New()
            mQuyChe = New QuyCheDiem()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
            mQuyChe = New QuyCheDiem(ID_he)
            ' Each pair holds a scale and the list it fills. x(1) is the field's list object
            ' itself, so the added rows land in mXepLoai4 and mXepLoai10.
            For Each x As Object() In New Object() {New Object() {4, mXepLoai4}, New Object() {10, mXepLoai10}}
                For Each r As DataRow In mQuyChe.BangXepLoai(CInt(x(0))).Rows
                    Dim o As New XepLoaiHocTapChiTiet
                    o.Xep_loai = r("Xep_loai").ToString()
                    o.Tu_diem = CDbl(r("Tu_diem"))
                    CType(x(1), XepLoaiHocTapList).Add(o)
                Next
            Next
        End Sub

        Public ReadOnly Property QuyChe As QuyCheDiem
            Get
                Return mQuyChe
            End Get
        End Property

        Public ReadOnly Property XepLoaiHocTap As XepLoaiHocTapList
            Get
                Return mXepLoai4
            End Get
        End Property

        Public ReadOnly Property Xeploaihoctap_thangdiem10 As XepLoaiHocTapList
            Get
                Return mXepLoai10
            End Get
        End Property

        ''' <summary>The group names of the last statistics, the X labels of its chart.</summary>
        Public ReadOnly Property xNameChart As List(Of String)
            Get
                Return mxName
            End Get
        End Property

        Public ReadOnly Property TotalSeconds As Double
            Get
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
                ' Math.Max keeps the processing time at zero if the two rounded figures cross.
                Return Math.Max(0, TotalSeconds - TotalSeconds_Database)
            End Get
        End Property

        ''' <summary>
        ''' Ky_thong_ke (as the summary windows pass it) 0: term for scholarships, 1: term, 2: year for scholarships, 3: year, 4: whole course, 5 and 6: accumulated; Nhom_theo 0: class, 1: faculty,
        ''' 2: cohort; Thang_diem 0: 4 scale, 1: 10 scale. One row per group: Ten_lop, Tong_so_sv,
        ''' Tong_so_sv_XLn and Tong_pt_sv_XLn for each class n of the scale.
        ''' </summary>
        Public Function ThongKeXepLoaiHocTap(ByVal Ky_thong_ke As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nhom_theo As Integer, ByVal Thang_diem As Integer) As DataView
            ' Choose counts from 1, hence the +1. Ky_thong_ke 3 gives "NH", and 4, 5 and 6 all
            ' read the whole-course summary "TK".
            Dim Loai As String = Choose(Ky_thong_ke + 1, "HK_HB", "HK", "NH_HB", "NH", "TK", "TK", "TK")
            ' The cohort is cast to text so that every grouping yields a string name. Any
            ' Nhom_theo other than 1 or 2 groups by class.
            Dim nhom As String = If(Nhom_theo = 1, "k.Ten_khoa", If(Nhom_theo = 2, "CAST(l.Khoa_hoc AS varchar)", "l.Ten_lop"))
            Dim t As DateTime = DateTime.Now
            ' Hoc_ky is sent only for term kinds and Nam_hoc is blanked for TK. This matches the
            ' keys the summaries are stored under: Hoc_ky 0 for years and an empty year for the
            ' whole course. ORDER BY 1 sorts by group name, which fixes the row order and the
            ' chart label order.
            Dim dtTH As DataTable = UDB.SelectTable("SELECT " & nhom & " AS Ten_lop, x.TBCHT4, x.TBCHT10, x.Ngay_tong_hop FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv " & _
                "INNER JOIN svLop l ON l.ID_lop=sv.ID_lop LEFT JOIN svKhoa k ON k.ID_khoa=l.ID_khoa INNER JOIN svTongHopDiem x ON x.ID_sv=sv.ID_sv " & _
                "WHERE x.Loai=@Loai AND x.Hoc_ky=@Hoc_ky AND x.Nam_hoc=@Nam_hoc ORDER BY 1", _
                Noi(DiemMonHoc.P_Lop(objLop), New SqlParameter("@Loai", Loai), New SqlParameter("@Hoc_ky", If(Loai.StartsWith("HK"), Hoc_ky, 0)), New SqlParameter("@Nam_hoc", If(Loai = "TK", "", Nam_hoc))))
            mSeconds_Database += (DateTime.Now - t).TotalSeconds
            ' Any Thang_diem other than 1 uses the 4 scale.
            Dim xl As XepLoaiHocTapList = If(Thang_diem = 1, mXepLoai10, mXepLoai4)
            Dim dt As New DataTable
            dt.Columns.Add("Ten_lop", GetType(String))
            dt.Columns.Add("Tong_so_sv", GetType(Integer))
            ' Column n belongs to the band at list index n-1, which is the index Tim_idx returns.
            For i As Integer = 1 To xl.Count
                dt.Columns.Add("Tong_so_sv_XL" & i, GetType(Integer))
                dt.Columns.Add("Tong_pt_sv_XL" & i, GetType(Double))
            Next
            dt.Columns.Add("Ngay_tong_hop", GetType(DateTime))
            dt.Columns.Add("Ghi_chu", GetType(String))
            mxName = New List(Of String)
            For Each r As DataRow In dtTH.Rows
                Dim ten As String = r("Ten_lop").ToString()
                ' Apostrophes are doubled so that a group name containing one stays a valid filter
                ' literal.
                Dim f() As DataRow = dt.Select("Ten_lop='" & ten.Replace("'", "''") & "'")
                Dim g As DataRow
                If f.Length = 0 Then
                    g = dt.NewRow()
                    g("Ten_lop") = ten : g("Tong_so_sv") = 0
                    For i As Integer = 1 To xl.Count
                        g("Tong_so_sv_XL" & i) = 0
                    Next
                    dt.Rows.Add(g)
                    mxName.Add(ten)
                Else
                    g = f(0)
                End If
                g("Tong_so_sv") = CInt(g("Tong_so_sv")) + 1
                ' A group keeps the summary date of its last student row.
                g("Ngay_tong_hop") = r("Ngay_tong_hop")
                Dim d As Object = r(If(Thang_diem = 1, "TBCHT10", "TBCHT4"))
                ' A student with no average counts in Tong_so_sv but in no band, so a group's
                ' percentages can add up to less than 100.
                If Not IsDBNull(d) Then
                    Dim idx As Integer = xl.Tim_idx(CDbl(d))
                    ' A negative index means no band was found, which likewise leaves the student
                    ' unclassified.
                    If idx >= 0 Then g("Tong_so_sv_XL" & (idx + 1)) = CInt(g("Tong_so_sv_XL" & (idx + 1))) + 1
                End If
            Next
            For Each g As DataRow In dt.Rows
                For i As Integer = 1 To xl.Count
                    ' Every group row was created with its first student, so Tong_so_sv is at
                    ' least 1. For example, 7 of 40 students gives 17.5.
                    g("Tong_pt_sv_XL" & i) = Math.Round(CInt(g("Tong_so_sv_XL" & i)) * 100.0 / CInt(g("Tong_so_sv")), 2)
                Next
            Next
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        ''' <summary>
        ''' Returns the parameters of a followed by those of b, so the class selection parameters
        ''' come first.
        ''' </summary>
        Protected Shared Function Noi(ByVal a() As SqlParameter, ByVal ParamArray b() As SqlParameter) As SqlParameter()
            Dim l As New List(Of SqlParameter)(a)
            l.AddRange(b)
            Return l.ToArray()
        End Function
    End Class
End Namespace
