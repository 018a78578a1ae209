Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>
    ''' Counts of the subject marks of a term by grade (the letters of svDiemQuyDoi, or the whole
    ''' marks 0..10), grouped by subject or by class.
    ''' </summary>
    Partial Public Class DiemHocPhanThongke
        ''' <summary>
        ''' Chooses the grouping column: subject name, class name or faculty name. In every case the
        ''' result names the group column Ten_lop.
        ''' </summary>
        Public Enum NhomThongke
            MonHoc = 0
            Lop = 1
            Khoa = 2
        End Enum

        Public Enum ThangDiem
            DiemChu = 0
            Thang10 = 1
        End Enum

        Protected mID_he As Integer
        Protected mQuyChe As QuyCheDiem
        Protected mdtLoaiDiem As DataTable
        Protected mxName As New List(Of String)
        ''' <summary>
        ''' Set when the object is built, so TotalSeconds counts from construction across all calls,
        ''' not for each report.
        ''' </summary>
        Protected mStart As DateTime = DateTime.Now
        ''' <summary>
        ''' Adds up the query time of every ThongKeLoaiDiemHocPhan call.
        ''' </summary>
        Protected mSeconds_Database As Double

        ''' <summary>
        ''' Leaves dtLoaiDiem as Nothing, so ThongKeLoaiDiemHocPhan needs an object made with the
        ''' other constructor.
        ''' </summary>
        Public Sub New()
            mQuyChe = New QuyCheDiem()
        End Sub

        Public Sub New(ByVal ID_he As Integer, ByVal Thang_diem As ThangDiem)
            mID_he = ID_he
            mQuyChe = New QuyCheDiem(ID_he)
            mdtLoaiDiem = New DataTable
            mdtLoaiDiem.Columns.Add("Ten_loai", GetType(String))
            mdtLoaiDiem.Columns.Add("Tu_diem", GetType(Double))
            ' Grade rows must run from best to worst, because counting takes the first row whose
            ' Tu_diem the mark reaches. On the 10 scale the order is 10, 9 and so on down to 0;
            ' otherwise it is the conversion table in the order BangQuyDoi returns.
            If Thang_diem = ThangDiem.Thang10 Then
                For d As Integer = 10 To 0 Step -1
                    mdtLoaiDiem.Rows.Add(d.ToString(), d)
                Next
            Else
                For Each r As DataRow In mQuyChe.BangQuyDoi().Rows
                    mdtLoaiDiem.Rows.Add(r("Diem_chu").ToString(), CDbl(r("Tu_diem")))
                Next
            End If
        End Sub

        Public ReadOnly Property QuyChe As QuyCheDiem
            Get
                Return mQuyChe
            End Get
        End Property

        ''' <summary>The grades counted, best first (Ten_loai, Tu_diem).</summary>
        Public ReadOnly Property dtLoaiDiem As DataTable
            Get
                Return mdtLoaiDiem
            End Get
        End Property

        ''' <summary>
        ''' Holds the group names in the order first met, which follows the query's ORDER BY; each
        ''' report replaces the list.
        ''' </summary>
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
                ' Gives the time spent outside the database, kept at 0 or more because the two
                ' totals are rounded separately.
                Return Math.Max(0, TotalSeconds - TotalSeconds_Database)
            End Get
        End Property

        ''' <summary>One row per group (Ten_lop) with Tong_so_sv and Tong_so_sv_XLn / Tong_pt_sv_XLn per grade n.</summary>
        Public Function ThongKeLoaiDiemHocPhan(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Lop, ByVal Nhom As NhomThongke, ByVal Thang_diem As ThangDiem) As DataView
            Dim nhom_sql As String = If(Nhom = NhomThongke.Lop, "sv.Ten_lop", If(Nhom = NhomThongke.Khoa, "k.Ten_khoa", "m.Ten_mon"))
            Dim t As DateTime = DateTime.Now
            ' EXISTS counts each mark once even when the term has several svDiemHocPhan rows for
            ' it. ORDER BY 1 sorts by group name, and marks with a NULL TBCHP are left out.
            Dim dtHP As DataTable = UDB.SelectTable("SELECT " & nhom_sql & " AS Ten_lop, d.TBCHP FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv " & _
                "INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon INNER JOIN svLop l ON l.ID_lop=sv.ID_lop LEFT JOIN svKhoa k ON k.ID_khoa=l.ID_khoa " & _
                "WHERE d.TBCHP IS NOT NULL AND EXISTS (SELECT 1 FROM svDiemHocPhan h WHERE h.ID_diem=d.ID_diem AND h.Hoc_ky=@Hoc_ky AND h.Nam_hoc=@Nam_hoc) ORDER BY 1", _
                Noi(DiemMonHoc.P_Lop(objLop), New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc)))
            mSeconds_Database += (DateTime.Now - t).TotalSeconds
            Dim dt As New DataTable
            dt.Columns.Add("Ten_lop", GetType(String))
            dt.Columns.Add("Tong_so_sv", GetType(Integer))
            ' Grade n, counted from 1, gets a count column and a percentage column, in the order
            ' of dtLoaiDiem.
            For i As Integer = 1 To mdtLoaiDiem.Rows.Count
                dt.Columns.Add("Tong_so_sv_XL" & i, GetType(Integer))
                dt.Columns.Add("Tong_pt_sv_XL" & i, GetType(Double))
            Next
            dt.Columns.Add("Ngay_tong_hop", GetType(DateTime))
            dt.Columns.Add("Ghi_chu", GetType(String))
            mxName = New List(Of String)
            For Each r As DataRow In dtHP.Rows
                Dim ten As String = r("Ten_lop").ToString()
                ' Single quotes in the name are doubled for the filter expression, so a name that
                ' contains a quote still finds its row.
                Dim f() As DataRow = dt.Select("Ten_lop='" & ten.Replace("'", "''") & "'")
                Dim g As DataRow
                If f.Length = 0 Then
                    g = dt.NewRow()
                    g("Ten_lop") = ten : g("Tong_so_sv") = 0 : g("Ngay_tong_hop") = DateTime.Now
                    For i As Integer = 1 To mdtLoaiDiem.Rows.Count
                        g("Tong_so_sv_XL" & i) = 0
                    Next
                    dt.Rows.Add(g)
                    mxName.Add(ten)
                Else
                    g = f(0)
                End If
                g("Tong_so_sv") = CInt(g("Tong_so_sv")) + 1
                Dim d As Double = CDbl(r("TBCHP"))
                ' On the 10 scale the mark drops to its whole part. For example, 7.8 becomes 7,
                ' misses 10, 9 and 8, and lands in the fourth row (Tu_diem 7), column
                ' Tong_so_sv_XL4. A mark below every Tu_diem counts only in Tong_so_sv, so the
                ' percentages can add up to less than 100.
                If Thang_diem = ThangDiem.Thang10 Then d = Math.Floor(d)
                For i As Integer = 0 To mdtLoaiDiem.Rows.Count - 1
                    If d >= CDbl(mdtLoaiDiem.Rows(i)("Tu_diem")) Then
                        g("Tong_so_sv_XL" & (i + 1)) = CInt(g("Tong_so_sv_XL" & (i + 1))) + 1
                        Exit For
                    End If
                Next
            Next
            For Each g As DataRow In dt.Rows
                For i As Integer = 1 To mdtLoaiDiem.Rows.Count
                    ' Tong_so_sv is at least 1 in every row, since a row is made only for a mark;
                    ' 3 of 8, for example, gives 37.5.
                    g("Tong_pt_sv_XL" & i) = Math.Round(CInt(g("Tong_so_sv_XL" & i)) * 100.0 / CInt(g("Tong_so_sv")), 2)
                Next
            Next
            ' Marks the rows as unchanged, as if they had been read from the database.
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        ''' <summary>
        ''' Joins the class parameters and the extra ones into one array. The List constructor
        ''' rejects a Nothing for a, so a must not be Nothing.
        ''' </summary>
        Protected Shared Function Noi(ByVal a() As SqlParameter, ByVal ParamArray b() As SqlParameter) As SqlParameter()
            Dim l As New List(Of SqlParameter)(a)
            l.AddRange(b)
            Return l.ToArray()
        End Function
    End Class
End Namespace
