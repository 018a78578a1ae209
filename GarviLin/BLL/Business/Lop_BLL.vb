Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' The classes (svLop) a user may work on, and the systems, faculties, cohorts, majors and
    ''' specialisations they fall in. An empty list of classes means every class.
    ''' </summary>
    Partial Public Class Lop_BLL
        ''' <summary>
        ''' Builds the lists of classes, and of the systems, faculties, cohorts, majors and
        ''' specialisations behind them, for the classes named in mdsID_lop. It also adds classes
        ''' and sets which classes an adviser has. Most list methods call Lop, which joins the
        ''' shared LopJoin text, adds the class-list parameter and removes duplicate rows. The
        ''' catalogue loads and the adviser methods query the tables directly and ignore the class
        ''' list.
        ''' </summary>
        Protected mdsID_lop As String = ""
        Protected Const LopJoin As String = "FROM svLop l JOIN svHe h ON h.ID_he = l.ID_he JOIN svKhoa k ON k.ID_khoa = l.ID_khoa " & _
            "JOIN svChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh JOIN svNganh n ON n.ID_nganh = cn.ID_nganh " & _
            "WHERE (@dsID_lop = '' OR l.ID_lop = ANY (string_to_array(@dsID_lop, ',')::integer[])) "

        ''' <summary>
        ''' Leaves mdsID_lop as "", so every class is listed.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal dsID_lop As String)
            ' Nothing becomes "" and spaces are trimmed, so the empty-list test in LopJoin can
            ' take effect.
            mdsID_lop = If(dsID_lop, "").Trim
        End Sub

        Protected Function Lop(ByVal Fields As String, ByVal OrderBy As String, ByVal ParamArray Params() As SqlParameter) As DataTable
            Dim p As New List(Of SqlParameter)(Params)
            p.Add(New SqlParameter("@dsID_lop", mdsID_lop))
            Return UDB.SelectTable("SELECT DISTINCT " & Fields & " " & LopJoin & OrderBy, p.ToArray)
        End Function

        ''' <summary>
        ''' Chon starts FALSE for ticking. Newest cohorts come first.
        ''' </summary>
        Public Function Load_Lop_List() As DataTable
            Return Lop("FALSE AS Chon, l.ID_lop, l.Ten_lop, l.ID_he, h.Ten_he, l.ID_khoa, k.Ten_khoa, l.Khoa_hoc, l.Nien_khoa, n.ID_nganh, n.Ten_nganh, " & _
                "l.ID_chuyen_nganh, cn.Chuyen_nganh, l.ID_dt, l.Ra_truong", "ORDER BY l.Khoa_hoc DESC, l.Ten_lop")
        End Function

        ''' <summary>
        ''' One row per system found among the allowed classes.
        ''' </summary>
        Public Function He_dao_tao() As DataTable
            Return Lop("l.ID_he, h.Ten_he", "ORDER BY h.Ten_he")
        End Function

        ''' <summary>
        ''' Carries ID_he so callers can narrow faculties by system. A faculty that runs classes in
        ''' two systems appears twice.
        ''' </summary>
        Public Function Khoa() As DataTable
            Return Lop("l.ID_khoa, k.Ten_khoa, l.ID_he", "ORDER BY k.Ten_khoa")
        End Function

        ''' <summary>
        ''' Carries system and faculty so callers can narrow the cohorts.
        ''' </summary>
        Public Function Khoa_hoc() As DataTable
            Return Lop("l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc1, l.ID_he, l.ID_khoa", "ORDER BY l.Khoa_hoc DESC")
        End Function

        ''' <summary>
        ''' One row per major, system, faculty and cohort combination found among the classes.
        ''' </summary>
        Public Function Nganh_dao_tao() As DataTable
            Return Lop("n.ID_nganh, n.Ten_nganh, l.ID_he, l.ID_khoa, l.Khoa_hoc", "ORDER BY n.Ten_nganh")
        End Function

        ''' <summary>
        ''' Carries the parent major, system, faculty and cohort of each specialisation.
        ''' </summary>
        Public Function Chuyen_nganh_dao_tao() As DataTable
            Return Lop("l.ID_chuyen_nganh, cn.Chuyen_nganh AS Ten_chuyen_nganh, cn.Chuyen_nganh, n.ID_nganh, l.ID_he, l.ID_khoa, l.Khoa_hoc", "ORDER BY cn.Chuyen_nganh")
        End Function

        Public Function Load_DanhMucHeDaoTao_List() As DataTable
            ' Every system in the catalogue, whether or not it has a class.
            Return UDB.SelectTable("SELECT ID_he, Ten_he FROM svHe ORDER BY Ten_he")
        End Function

        Public Function Load_DanhMucKhoaHoc_List() As DataTable
            ' Cohorts of all classes, not just those in mdsID_lop.
            Return UDB.SelectTable("SELECT DISTINCT Khoa_hoc, Khoa_hoc AS Khoa_hoc1 FROM svLop ORDER BY Khoa_hoc DESC")
        End Function

        ''' <summary>The majors of the classes of system ID_he and faculty ID_khoa (0: any).</summary>
        Public Function Load_DanhMucNganh_List(ByVal ID_he As Integer, ByVal ID_khoa As Integer) As DataTable
            ' Majors reached through specialisations that some class uses. A value of 0 skips that
            ' filter.
            Return UDB.SelectTable("SELECT DISTINCT n.ID_nganh, n.Ten_nganh FROM svNganh n JOIN svChuyenNganh cn ON cn.ID_nganh = n.ID_nganh " & _
                "JOIN svLop l ON l.ID_chuyen_nganh = cn.ID_chuyen_nganh WHERE (@ID_he = 0 OR l.ID_he = @ID_he) AND (@ID_khoa = 0 OR l.ID_khoa = @ID_khoa) " & _
                "ORDER BY n.Ten_nganh", New SqlParameter("@ID_he", ID_he), New SqlParameter("@ID_khoa", ID_khoa))
        End Function

        Public Function Load_DanhMucChuyenNganh_List(ByVal ID_nganh As Integer) As DataTable
            ' A value of 0 lists every specialisation.
            Return UDB.SelectTable("SELECT ID_chuyen_nganh, Chuyen_nganh FROM svChuyenNganh WHERE @ID_nganh = 0 OR ID_nganh = @ID_nganh ORDER BY Chuyen_nganh", _
                New SqlParameter("@ID_nganh", ID_nganh))
        End Function

        Public Function Insert_Lop(ByVal Ten_lop As String, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, _
                                   ByVal Nien_khoa As String, ByVal ID_chuyen_nganh As Integer) As Integer
            ' RETURNING hands back the new class's id through ExecuteScalar. ID_dt is not set
            ' here.
            Return CInt(UDB.ExecuteScalar("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa, ID_chuyen_nganh) " & _
                "VALUES (@Ten_lop, @ID_he, @ID_khoa, @Khoa_hoc, @Nien_khoa, @ID_chuyen_nganh) RETURNING ID_lop", _
                New SqlParameter("@Ten_lop", Ten_lop), New SqlParameter("@ID_he", ID_he), New SqlParameter("@ID_khoa", ID_khoa), _
                New SqlParameter("@Khoa_hoc", Khoa_hoc), New SqlParameter("@Nien_khoa", Nien_khoa), New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)))
        End Function
        ''' <summary>Every class; Chon where UserName is its academic adviser (svCoVanHocTap).</summary>
        Public Function Load_CoVanHocTap_List(ByVal UserName As String) As DataTable
            ' The adviser test sits in the join rather than in WHERE, so every class stays in the
            ' list. Chon is true only where UserName advises the class.
            Return UDB.SelectTable("SELECT (c.ID_lop IS NOT NULL) AS Chon, l.ID_lop, l.Ten_lop, k.Ten_khoa, l.Khoa_hoc FROM svLop l " & _
                "LEFT JOIN svKhoa k ON k.ID_khoa = l.ID_khoa LEFT JOIN svCoVanHocTap c ON c.ID_lop = l.ID_lop AND c.UserName = @UserName " & _
                "ORDER BY l.Khoa_hoc DESC, l.Ten_lop", New SqlParameter("@UserName", UserName))
        End Function

        ''' <summary>UserName advises the rows of dt with Chon ticked.</summary>
        Public Function Update_CoVanHocTap(ByVal UserName As String, ByVal dt As DataTable) As Integer
            ' Counts the assignments written.
            Dim n As Integer = 0
            ' Replaces the whole set: the old rows go first, so an unticked class is unassigned.
            ' An empty table leaves the user advising no class and returns 0.
            UDB.Execute("DELETE FROM svCoVanHocTap WHERE UserName = @UserName", New SqlParameter("@UserName", UserName))
            For Each dr As DataRow In dt.Rows
                ' Only ticked rows are written. dt is expected to have the Chon and ID_lop columns
                ' of Load_CoVanHocTap_List.
                If CBool(dr("Chon")) Then
                    UDB.Execute("INSERT INTO svCoVanHocTap (UserName, ID_lop) VALUES (@UserName, @ID_lop)", _
                        New SqlParameter("@UserName", UserName), New SqlParameter("@ID_lop", dr("ID_lop")))
                    n += 1
                End If
            Next
            ' For example, three ticked rows out of forty return 3.
            Return n
        End Function
    End Class
End Namespace
