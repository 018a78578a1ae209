Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>The students ticked (Chon) in a review list.</summary>
    Partial Public Class DanhSachXetLenLop_BLL
        Public Function Danh_sach_sinh_vien_chon(ByVal dv As DataView) As DataTable
            Return Danh_sach_sinh_vien_chon(dv.ToTable())
        End Function

        Public Function Danh_sach_sinh_vien_chon(ByVal dt As DataTable) As DataTable
            Dim kq As DataTable = dt.Clone()
            For Each r As DataRow In dt.Rows
                If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("Chon")) AndAlso CBool(r("Chon")) Then kq.ImportRow(r)
            Next
            Return kq
        End Function
    End Class
End Namespace
