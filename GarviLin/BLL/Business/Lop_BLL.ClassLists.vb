Imports System.Data.SqlClient

Namespace GarviLin.BLL.Business
    ''' <summary>The class lists of the marks part; a 0 argument means any.</summary>
    Partial Public Class Lop_BLL
        ''' <summary>
        ''' Filters the class lists by system, faculty, cohort and specialisation, each condition
        ''' skipped when its argument is 0. For example, ID_he 2 with the rest 0 gives only the
        ''' classes of system 2. Loc starts with AND because the shared Lop query already ends in a
        ''' WHERE on the class list. It ends with a space so ORDER BY can follow. Ps supplies the
        ''' four values Loc reads, and any argument a list does not take is passed as 0.
        ''' </summary>
        Private Const Loc As String = "AND (@ID_he = 0 OR l.ID_he = @ID_he) AND (@ID_khoa = 0 OR l.ID_khoa = @ID_khoa) AND (@Khoa_hoc = 0 OR l.Khoa_hoc = @Khoa_hoc) " &
            "AND (@ID_chuyen_nganh = 0 OR l.ID_chuyen_nganh = @ID_chuyen_nganh) "

        ''' <summary>
        ''' The order inside the array does not matter, since each parameter is found by its name.
        ''' </summary>
        Private Shared Function Ps(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer) As SqlParameter()
            Return New SqlParameter() {New SqlParameter("@ID_he", ID_he), New SqlParameter("@ID_khoa", ID_khoa), New SqlParameter("@Khoa_hoc", Khoa_hoc), New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)}
        End Function

        ''' <summary>The classes still studying, with their programme, faculty, cohort, major, curriculum and years.</summary>
        Public Function Danh_sach_lop_dang_hoc() As DataTable
            ' Needs no Ps, because its text uses none of Loc's parameters. Ra_truong = 0 keeps
            ' only classes not yet graduated.
            Return Lop("l.ID_lop, l.Ten_lop, l.ID_he, h.Ten_he, l.ID_khoa, k.Ten_khoa, l.Khoa_hoc, l.ID_chuyen_nganh, cn.Chuyen_nganh, l.ID_dt, l.Nien_khoa",
                "AND l.Ra_truong = 0 ORDER BY l.ID_he, l.ID_khoa, l.Khoa_hoc, l.ID_chuyen_nganh, l.Ten_lop")
        End Function

        Public Function Danh_sach_lop(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            ' Chon starts FALSE so a grid can tick classes.
            Return Lop("FALSE AS Chon, l.ID_lop, l.Ten_lop, l.Khoa_hoc, l.Nien_khoa, l.ID_dt, cn.Chuyen_nganh", Loc & "ORDER BY l.Ten_lop", Ps(ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh))
        End Function

        Public Function Lop_hoc(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer) As DataTable
            ' Same filter as Danh_sach_lop, but returns only each class's id and name.
            Return Lop("l.ID_lop, l.Ten_lop", Loc & "ORDER BY l.Ten_lop", Ps(ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh))
        End Function

        Public Function Chuyen_nganh_dao_tao(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer) As DataTable
            ' Specialisation is passed as 0, so the list never narrows itself by the value it
            ' lists. DISTINCT gives one row per specialisation, system and faculty.
            Return Lop("l.ID_chuyen_nganh, cn.Chuyen_nganh AS Ten_chuyen_nganh, cn.Chuyen_nganh, l.ID_he, l.ID_khoa", Loc & "ORDER BY cn.Chuyen_nganh", Ps(ID_he, ID_khoa, Khoa_hoc, 0))
        End Function

        ''' <summary>
        ''' Cohort and specialisation are passed as 0, so only system and faculty narrow the rows.
        ''' </summary>
        Public Function Khoa_hoc1(ByVal ID_he As Integer, ByVal ID_khoa As Integer) As DataTable
            ' With the programme of each cohort, which the curriculum windows filter these rows on.
            Return Lop("l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc1, l.ID_he", Loc & "ORDER BY l.Khoa_hoc DESC", Ps(ID_he, ID_khoa, 0, 0))
        End Function

        ''' <summary>The cohorts of each programme (a row per programme and cohort).</summary>
        Public Function Khoa_hoc_By_He() As DataTable
            ' Only the class list filters these rows. A cohort taught in two systems gives two
            ' rows, one for each ID_he.
            Return Lop("l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc1, l.ID_he", "ORDER BY l.Khoa_hoc DESC")
        End Function
    End Class
End Namespace
