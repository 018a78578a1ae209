Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.MarkCore.Business
    ''' <summary>
    ''' Formulas of the subject mark (TBCHP) and the process average (TBCBP) written with the
    ''' component symbols (svDiemCongThuc), and which programme subjects use which formula.
    ''' </summary>
    Partial Public Class DiemCongThuc_BLL
        ''' <summary>
        ''' This is the system filter for Load_HocPhan_CTDT_CongThuc; 0 lists the subjects of every
        ''' system.
        ''' </summary>
        Protected mID_he As Integer

        Public Sub New(ByVal ID_he As Integer)
            mID_he = ID_he
        End Sub

        Public Function Load_DiemCongThuc() As DataView
            Return UDB.SelectTable("SELECT * FROM svDiemCongThuc ORDER BY Ten_cong_thuc").DefaultView
        End Function

        ''' <summary>The components with a test mark (Du_lieu_test) to try a formula on.</summary>
        Public Function Load_ThanPhanDiem_DiemCongThuc() As DataView
            ' Du_lieu_test comes back NULL in every row, so test marks can be filled into it
            ' before Test_DiemCongThuc reads them.
            Return UDB.SelectTable("SELECT ID_thanh_phan, Ky_hieu, Ten_thanh_phan, CAST(NULL AS numeric) AS Du_lieu_test FROM svThanhPhanMon ORDER BY STT, ID_thanh_phan").DefaultView
        End Function

        Public Function CheckExist_svDiemCongThuc(ByVal ID_cong_thuc As Integer, ByVal Ten_cong_thuc As String) As Boolean
            ' True when another formula already uses this name. The row with ID_cong_thuc itself
            ' is left out, so saving an edited formula under its own name passes; an ID that no
            ' row has checks the name against every formula.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDiemCongThuc WHERE Ten_cong_thuc=@Ten AND ID_cong_thuc<>@ID", New SqlParameter("@Ten", Ten_cong_thuc), New SqlParameter("@ID", ID_cong_thuc))) > 0
        End Function

        Public Function Insert_DiemCongThuc(ByVal Ten_cong_thuc As String, ByVal Cong_thuc_TBCHP As String, ByVal Cong_thuc_TBCBP As String) As Integer
            Return UDB.Execute("INSERT INTO svDiemCongThuc (Ten_cong_thuc, Cong_thuc_tinh_diem_TBCHP, Cong_thuc_tinh_diem_TBCBP) VALUES (@Ten, @TBCHP, @TBCBP)", _
                New SqlParameter("@Ten", Ten_cong_thuc), New SqlParameter("@TBCHP", Cong_thuc_TBCHP), New SqlParameter("@TBCBP", Cong_thuc_TBCBP))
        End Function

        Public Function Update_DiemCongThuc(ByVal Ten_cong_thuc As String, ByVal Cong_thuc_TBCHP As String, ByVal Cong_thuc_TBCBP As String, ByVal ID_cong_thuc As Integer) As Integer
            Return UDB.Execute("UPDATE svDiemCongThuc SET Ten_cong_thuc=@Ten, Cong_thuc_tinh_diem_TBCHP=@TBCHP, Cong_thuc_tinh_diem_TBCBP=@TBCBP WHERE ID_cong_thuc=@ID", _
                New SqlParameter("@Ten", Ten_cong_thuc), New SqlParameter("@TBCHP", Cong_thuc_TBCHP), New SqlParameter("@TBCBP", Cong_thuc_TBCBP), New SqlParameter("@ID", ID_cong_thuc))
        End Function

        ''' <summary>Deletes a formula and takes it off the subjects that used it.</summary>
        Public Function Delete_DiemCongThuc(ByVal ID_cong_thuc As Integer) As Integer
            ' Subjects that use the formula are reset to ID_cong_thuc 0 first, so none of them
            ' points at the deleted row. The return value counts only the deleted formulas.
            UDB.Execute("UPDATE svChuongTrinhDaoTaoChiTiet SET ID_cong_thuc=0 WHERE ID_cong_thuc=@ID", New SqlParameter("@ID", ID_cong_thuc))
            Return UDB.Execute("DELETE FROM svDiemCongThuc WHERE ID_cong_thuc=@ID", New SqlParameter("@ID", ID_cong_thuc))
        End Function

        ''' <summary>The subjects of the system's programmes with the formula each uses.</summary>
        Public Function Load_HocPhan_CTDT_CongThuc() As DataView
            ' The LEFT JOIN keeps subjects that have no formula (ID_cong_thuc 0), and their
            ' formula columns come back NULL. Chon starts as false on every row.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, c.ID_dt, c.ID_mon, m.Ky_hieu, m.Ten_mon, c.So_hoc_trinh, d.ID_he, d.ID_khoa, d.Khoa_hoc, d.ID_chuyen_nganh, d.So, " & _
                "c.ID_cong_thuc, f.Ten_cong_thuc, f.Cong_thuc_tinh_diem_TBCHP, f.Cong_thuc_tinh_diem_TBCBP " & _
                "FROM svChuongTrinhDaoTaoChiTiet c INNER JOIN svChuongTrinhDaoTao d ON d.ID_dt=c.ID_dt INNER JOIN svMonHoc m ON m.ID_mon=c.ID_mon " & _
                "LEFT JOIN svDiemCongThuc f ON f.ID_cong_thuc=c.ID_cong_thuc WHERE d.ID_he=@ID_he OR @ID_he=0 ORDER BY d.Khoa_hoc, c.Ky_thu, m.Ten_mon", New SqlParameter("@ID_he", mID_he)).DefaultView
        End Function

        Public Function Update_DiemCongThuc_HocPhan_CTDT(ByVal ID_mon As Integer, ByVal ID_dt As Integer, ByVal ID_cong_thuc As Integer) As Integer
            ' Sets the formula of one subject (ID_mon) in one programme (ID_dt); the same subject
            ' in other programmes keeps its own formula.
            Return UDB.Execute("UPDATE svChuongTrinhDaoTaoChiTiet SET ID_cong_thuc=@ID_cong_thuc WHERE ID_mon=@ID_mon AND ID_dt=@ID_dt", _
                New SqlParameter("@ID_cong_thuc", ID_cong_thuc), New SqlParameter("@ID_mon", ID_mon), New SqlParameter("@ID_dt", ID_dt))
        End Function

        ''' <summary>
        ''' Evaluates a formula on the test marks of the components (Du_lieu_test, by Ky_hieu); ""
        ''' when it cannot be evaluated.
        ''' </summary>
        Public Function Test_DiemCongThuc(ByVal Cong_thuc As String, ByVal dvThanhPhan As DataView) As String
            If Cong_thuc Is Nothing OrElse Cong_thuc.Trim() = "" Then Return ""
            ' Keys compare without regard to case, so components whose Ky_hieu differ only in case
            ' share one entry, and the later row wins.
            Dim b As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)
            If dvThanhPhan IsNot Nothing Then
                For i As Integer = 0 To dvThanhPhan.Count - 1
                    ' A NULL test mark becomes an empty string, which Val reads as 0. A mark of
                    ' 7.5 passes through invariant text as 7.5, and Val stops at the first
                    ' character it cannot read.
                    b(dvThanhPhan(i)("Ky_hieu").ToString()) = Val(Convert.ToString(dvThanhPhan(i)("Du_lieu_test"), Globalization.CultureInfo.InvariantCulture))
                Next
            End If
            ' THI, TH and TBCBP are always present, set to 0 when no component has that symbol, so
            ' a formula that names them still gets a value for each.
            For Each n As String In New String() {"THI", "TH", "TBCBP"}
                If Not b.ContainsKey(n) Then b(n) = 0
            Next
            Dim v As Object = DiemMonHoc.Tinh_cong_thuc(Cong_thuc, b)
            If v Is Nothing Then Return ""
            ' The result is written with the current culture, so 7.5 may appear as 7,5 where the
            ' decimal separator is a comma.
            Return CDbl(v).ToString()
        End Function
    End Class
End Namespace
