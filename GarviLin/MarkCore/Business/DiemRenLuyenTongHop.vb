Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>Conduct marks over the whole course of the students of a selection.</summary>
    Partial Public Class DiemRenLuyenTongHop
        ''' <summary>
        ''' The system ID passed to the constructor.
        ''' </summary>
        Protected mID_he As Integer
        Protected mUserName As String

        ''' <summary>
        ''' Only stores the system and user name.
        ''' </summary>
        Public Sub New(ByVal ID_he As Integer, ByVal UserName As String)
            mID_he = ID_he
            mUserName = UserName
        End Sub

        ''' <summary>
        ''' Fills dtKetQua with each student's mean conduct mark and its class (svXepLoaiRenLuyen);
        ''' the students of dtSinhVien get them in Diem_ren_luyen / Xep_loai_ren_luyen.
        ''' </summary>
        Public Sub TongHopDiemRenLuyenToanKhoa(ByVal dtSinhVien As DataTable, ByVal objLop As Lop, ByVal Theo_hoc_ky As Boolean, ByRef dtKetQua As DataTable)
            ' Each student's svDiemRenLuyen marks are averaged and rounded to a whole number. The
            ' class is the svXepLoaiRenLuyen band with the greatest Tu_diem not above that mean.
            ' With bands at 50, 65 and 80, a mean of 72 gets the 65 band. A mean below every band
            ' gets no class. Students with no conduct marks get no row at all. The query runs
            ' before dtSinhVien is checked, so dtKetQua is filled even when dtSinhVien is Nothing.
            dtKetQua = UDB.SelectTable("SELECT x.ID_sv, x.Diem_ren_luyen, (SELECT y.Xep_loai FROM svXepLoaiRenLuyen y WHERE y.Tu_diem <= x.Diem_ren_luyen ORDER BY y.Tu_diem DESC LIMIT 1) AS Xep_loai_ren_luyen " & _
                "FROM (SELECT d.ID_sv, ROUND(AVG(d.Diem), 0) AS Diem_ren_luyen FROM svDiemRenLuyen d INNER JOIN (" & DiemMonHoc.SQL_SinhVienLop & ") sv ON sv.ID_sv=d.ID_sv GROUP BY d.ID_sv) x", _
                DiemMonHoc.P_Lop(objLop))
            If dtSinhVien Is Nothing OrElse Not dtSinhVien.Columns.Contains("ID_sv") Then Exit Sub
            If Not dtSinhVien.Columns.Contains("Diem_ren_luyen") Then dtSinhVien.Columns.Add("Diem_ren_luyen", GetType(Double))
            If Not dtSinhVien.Columns.Contains("Xep_loai_ren_luyen") Then dtSinhVien.Columns.Add("Xep_loai_ren_luyen", GetType(String))
            ' A student with no result row keeps whatever the two columns already held.
            For Each r As DataRow In dtSinhVien.Rows
                Dim f() As DataRow = dtKetQua.Select("ID_sv=" & r("ID_sv").ToString())
                ' Both assignments sit in the single-line If, so each runs only when a result row
                ' was found.
                If f.Length > 0 Then r("Diem_ren_luyen") = f(0)("Diem_ren_luyen") : r("Xep_loai_ren_luyen") = f(0)("Xep_loai_ren_luyen")
            Next
        End Sub
    End Class
End Namespace
