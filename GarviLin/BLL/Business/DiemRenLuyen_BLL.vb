Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Conduct marks (svDiemRenLuyen) of the students of classes, by term and over the course.</summary>
    Partial Public Class DiemRenLuyen_BLL
        Protected mdsID_lop As String
        Protected mHoc_ky As Integer
        Protected mNam_hoc As String
        Protected mToan_khoa As Boolean

        Public Sub New(ByVal dsID_lop As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Toan_khoa As Boolean)
            mdsID_lop = dsID_lop : mHoc_ky = Hoc_ky : mNam_hoc = Nam_hoc : mToan_khoa = Toan_khoa
        End Sub

        ''' <summary>
        ''' The conduct marks of the students of dtSinhVien (each term, or the term set) and in
        ''' dtToanKhoa their mean over the course with its class (svXepLoaiRenLuyen).
        ''' </summary>
        Public Function TongHop_DiemRenLuyenKhoa(ByVal dtSinhVien As DataTable, ByRef dtToanKhoa As DataTable) As DataTable
            Dim ds As New List(Of String)
            ds.Add("0")
            If dtSinhVien IsNot Nothing Then
                For Each r As DataRow In dtSinhVien.Rows
                    ds.Add(r("ID_sv").ToString())
                Next
            End If
            Dim dt As DataTable = UDB.SelectTable("SELECT d.* FROM svDiemRenLuyen d WHERE d.ID_sv = ANY(string_to_array(@ds, ',')::int[]) AND (@Toan_khoa=1 OR (d.Hoc_ky=@Hoc_ky AND d.Nam_hoc=@Nam_hoc)) ORDER BY d.ID_sv, d.Nam_hoc, d.Hoc_ky", _
                New SqlParameter("@ds", String.Join(",", ds.ToArray())), New SqlParameter("@Toan_khoa", If(mToan_khoa, 1, 0)), New SqlParameter("@Hoc_ky", mHoc_ky), New SqlParameter("@Nam_hoc", If(mNam_hoc, "")))
            dtToanKhoa = UDB.SelectTable("SELECT x.ID_sv, x.Diem_ren_luyen, (SELECT y.Xep_loai FROM svXepLoaiRenLuyen y WHERE y.Tu_diem <= x.Diem_ren_luyen ORDER BY y.Tu_diem DESC LIMIT 1) AS Xep_loai_ren_luyen " & _
                "FROM (SELECT ID_sv, ROUND(AVG(Diem), 0) AS Diem_ren_luyen FROM svDiemRenLuyen WHERE ID_sv = ANY(string_to_array(@ds, ',')::int[]) GROUP BY ID_sv) x", _
                New SqlParameter("@ds", String.Join(",", ds.ToArray())))
            Return dt
        End Function
    End Class
End Namespace
