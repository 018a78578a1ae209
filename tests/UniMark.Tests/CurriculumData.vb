''' <summary>
''' A programme, faculty, field, major and class of their own for each curriculum test (names from
''' Ten), with subjects of that programme.
''' </summary>
Public Class CurriculumData
    ''' <summary>
    ''' Keys returned by the inserts below, filled in this order because each later row points back
    ''' at earlier ones: the field at the faculty, the major at the field, and the class at the
    ''' level, faculty and major.
    ''' </summary>
    Public ID_he, ID_khoa, ID_nganh, ID_chuyen_nganh, ID_lop As Integer
    Public ReadOnly ID_mon As New List(Of Integer)
    Public Ten As String

    Public Sub New(ByVal Ten As String, ByVal So_mon As Integer)
        Me.Ten = Ten
        ' Each code column takes Ten as it stands and each name takes a prefixed Ten. RETURNING
        ' hands back the new key in the same statement, and Scalar with CInt reads it.
        ID_he = CInt(Db.Scalar("INSERT INTO svHe (Ma_he, Ten_he) VALUES (@M, @T) RETURNING ID_he", Db.P("@M", Ten), Db.P("@T", "Hệ " & Ten)))
        ID_khoa = CInt(Db.Scalar("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES (@M, @T) RETURNING ID_khoa", Db.P("@M", Ten), Db.P("@T", "Khoa " & Ten)))
        ID_nganh = CInt(Db.Scalar("INSERT INTO svNganh (Ma_nganh, Ten_nganh, ID_khoa) VALUES (@M, @T, @K) RETURNING ID_nganh", Db.P("@M", Ten), Db.P("@T", "Ngành " & Ten), Db.P("@K", ID_khoa)))
        ID_chuyen_nganh = CInt(Db.Scalar("INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES (@M, @T, @N) RETURNING ID_chuyen_nganh",
            Db.P("@M", Ten), Db.P("@T", "Chuyên ngành " & Ten), Db.P("@N", ID_nganh)))
        ' The class is fixed to cohort 2024, the same cohort that ChuongTrinh below gives its
        ' programmes.
        ID_lop = CInt(Db.Scalar("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Nien_khoa) VALUES (@T, @H, @K, 2024, @C, '2024-2028') RETURNING ID_lop",
            Db.P("@T", "Lớp " & Ten), Db.P("@H", ID_he), Db.P("@K", ID_khoa), Db.P("@C", ID_chuyen_nganh)))
        ' Subjects are numbered from 1. For example, Ten "CTHA" with So_mon 2 gives codes CTHAM1
        ' and CTHAM2, stored at ID_mon(0) and ID_mon(1). So_mon 0 adds no subject.
        For i As Integer = 1 To So_mon
            ID_mon.Add(CInt(Db.Scalar("INSERT INTO svMonHoc (Ky_hieu, Ten_mon, ID_he, So_hoc_trinh) VALUES (@K, @T, @H, 3) RETURNING ID_mon",
                Db.P("@K", Ten & "M" & i), Db.P("@T", "Môn " & i & " " & Ten), Db.P("@H", ID_he))))
        Next
    End Sub

    ''' <summary>A curriculum of the cohort 2024 holding the subjects, in term 1.</summary>
    Public Function ChuongTrinh(ByVal So As Integer, ByVal ParamArray Mon() As Integer) As Integer
        ' The programme is keyed to this object's level, faculty and major with cohort 2024, so it
        ' lines up with the class made in the constructor. So is stored as given.
        Dim ID_dt As Integer = CInt(Db.Scalar("INSERT INTO svChuongTrinhDaoTao (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, So) VALUES (@H, @K, 2024, @C, @S) RETURNING ID_dt",
            Db.P("@H", ID_he), Db.P("@K", ID_khoa), Db.P("@C", ID_chuyen_nganh), Db.P("@S", So)))
        For Each m As Integer In Mon
            ' Each subject passed in is stored in term 1 with 3 units. An empty Mon leaves a
            ' programme with no detail rows.
            Db.Exec("INSERT INTO svChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (@D, @M, 1, 3)", Db.P("@D", ID_dt), Db.P("@M", m))
        Next
        Return ID_dt
    End Function
End Class
