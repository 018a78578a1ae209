Imports System.Globalization
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    Partial Public Class DiemHocVu
        ''' <summary>
        ''' The certificate review as the certificate form (its combo's SelectedValue) reads it:
        ''' each student also carries his programme (ID_dt), the class of the certificate his
        ''' average falls in (ID_xep_loai, 0 if none) and the marks of the certificate's subjects
        ''' (Noi_dung_hoc_phan), which the form stores with the certificate it grants.
        ''' </summary>
        Public Function XetCapChungChi(ByVal objLop As Lop, ByVal objLop2 As Lop, ByVal Nganh As Integer, ByVal ID_chung_chi As Object, ByVal Tung_hoc_phan As Boolean, ByVal TBC_dat As Double, ByVal Diem_hoc_phan As Double, ByVal TBC_hoc_phan As Boolean, ByVal Xet_HK_hien_tai As Boolean) As DataTable
            ' Takes the combo's value as it comes. Nothing gives 0, and any other value is read
            ' through its text with Val, so 12 or "12" gives 12 and non-numeric text gives 0.
            Dim ID As Integer = CInt(Val(If(ID_chung_chi, 0).ToString()))
            ' Calls the Integer overload for the review itself, then extends its rows with three
            ' columns.
            Dim dt As DataTable = XetCapChungChi(objLop, objLop2, Nganh, ID, Tung_hoc_phan, TBC_dat, Diem_hoc_phan, TBC_hoc_phan, Xet_HK_hien_tai)
            dt.Columns.Add("ID_dt", GetType(Integer))
            dt.Columns.Add("ID_xep_loai", GetType(Integer))
            dt.Columns.Add("Noi_dung_hoc_phan", GetType(String))
            Dim nganh2 As Boolean = (Nganh = 2)
            ' Fetches the students and marks again, the same way the overload does, to fill the
            ' added columns.
            Dim dtSV As DataTable = mTongHop.SinhVien(If(nganh2, objLop2, objLop), nganh2)
            Dim dtDiem As DataTable = mTongHop.DiemHocPhan(dtSV, 0, "", False, True, If(nganh2, objLop2.dsID_dt, ""))
            Dim dtMon As DataTable = UDB.SelectTable("SELECT ID_mon FROM svLoaiChungChiDanhSachMon WHERE ID_chung_chi=@ID", P("@ID", ID))
            Dim dtXL As DataTable = UDB.SelectTable("SELECT ID_xep_loai_chung_chi, Xep_loai FROM svXepLoaiChungChi")
            For Each r As DataRow In dt.Rows
                Dim sv() As DataRow = dtSV.Select("ID_sv=" & r("ID_sv").ToString())
                r("ID_dt") = If(sv.Length > 0, CInt(Val(sv(0)("ID_dt").ToString())), 0)
                Dim xl() As DataRow = dtXL.Select("Xep_loai='" & r("Xep_hang").ToString().Replace("'", "''") & "'")
                ' Matches the Xep_hang text against svXepLoaiChungChi.Xep_loai; an empty class, or
                ' one missing from that table, gives 0.
                r("ID_xep_loai") = If(r("Xep_hang").ToString() <> "" AndAlso xl.Length > 0, CInt(xl(0)("ID_xep_loai_chung_chi")), 0)
                Dim hp As New List(Of String)
                For Each m As DataRow In dtMon.Rows
                    ' Each mark row of each certificate subject adds its Ky_hieu and the mark in
                    ' invariant form, such as "Ky_hieu: 7.5", joined by semicolons; a subject
                    ' without a mark adds nothing.
                    For Each d As DataRow In dtDiem.Select("ID_sv=" & r("ID_sv").ToString() & " AND ID_mon=" & m("ID_mon").ToString())
                        hp.Add(d("Ky_hieu").ToString() & ": " & CDbl(d("TBCHP")).ToString(CultureInfo.InvariantCulture))
                    Next
                Next
                r("Noi_dung_hoc_phan") = String.Join("; ", hp.ToArray())
            Next
            ' Accepts the added values so the rows read as unchanged.
            dt.AcceptChanges()
            Return dt
        End Function
    End Class
End Namespace
