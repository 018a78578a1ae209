Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>A student with his class, programme and system.</summary>
    Partial Public Class ThongTinSinhVien_BLL
        ''' <summary>
        ''' Created empty with the object. When the constructor finds no student it stays at its
        ''' defaults, so callers get an entity whose ID_sv is 0 instead of an exception.
        ''' </summary>
        Protected mThongTin As New GarviLin.Entity.Entity.ThongTinSinhVien

        ''' <summary>By ID_sv; Nganh2 takes the programme of his second major.</summary>
        Public Sub New(ByVal ID_sv As Integer, ByVal Nganh2 As Boolean)
            ' With Nganh2 the programme is the student's second-major ID_dt2, the first row LIMIT
            ' 1 finds, or 0 when he has none. Otherwise it is the programme of his class. The flag
            ' goes in as 1 or 0 for the CASE.
            Dim dt As DataTable = UDB.SelectTable("SELECT s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, s.ID_lop, l.Ten_lop, " & _
                "CASE WHEN @Nganh2=1 THEN COALESCE((SELECT n.ID_dt2 FROM svDanhSachNganh2 n WHERE n.ID_sv=s.ID_sv LIMIT 1), 0) ELSE l.ID_dt END AS ID_dt, " & _
                "l.ID_he, l.ID_khoa, l.Khoa_hoc, l.Nien_khoa FROM svSinhVien s LEFT JOIN svLop l ON l.ID_lop=s.ID_lop WHERE s.ID_sv=@ID_sv", _
                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Nganh2", If(Nganh2, 1, 0)))
            ' An unknown ID_sv leaves mThongTin untouched.
            If dt.Rows.Count = 0 Then Exit Sub
            With dt.Rows(0)
                mThongTin.ID_sv = CInt(.Item("ID_sv")) : mThongTin.Ma_sv = .Item("Ma_sv").ToString() : mThongTin.Ho_ten = .Item("Ho_ten").ToString()
                ' A NULL birth date leaves Ngay_sinh at its default.
                If Not IsDBNull(.Item("Ngay_sinh")) Then mThongTin.Ngay_sinh = CDate(.Item("Ngay_sinh"))
                ' CInt on ID_lop throws when the student has no class. Ten_lop is "" when the
                ' class row is missing.
                mThongTin.ID_lop = CInt(.Item("ID_lop")) : mThongTin.Ten_lop = .Item("Ten_lop").ToString()
                ' Val on the text turns the NULLs of a missing class (LEFT JOIN) into 0 instead of
                ' an exception.
                mThongTin.ID_dt = CInt(Val(.Item("ID_dt").ToString())) : mThongTin.ID_he = CInt(Val(.Item("ID_he").ToString()))
                mThongTin.ID_khoa = CInt(Val(.Item("ID_khoa").ToString())) : mThongTin.Khoa_hoc = CInt(Val(.Item("Khoa_hoc").ToString())) : mThongTin.Nien_khoa = .Item("Nien_khoa").ToString()
            End With
        End Sub

        ''' <summary>
        ''' Returns the same instance each time, so changes a caller makes to it are seen by later
        ''' reads.
        ''' </summary>
        Public ReadOnly Property ThongTinSinhVien As GarviLin.Entity.Entity.ThongTinSinhVien
            Get
                Return mThongTin
            End Get
        End Property
    End Class
End Namespace
