Imports GarviLin.Machine

Namespace GarviLin.hrUniLibrary
    ''' <summary>The statistical report templates that BieuMauThongKe lists.</summary>
    Partial Public Class ThongKeBieuMau_BLL
        Public Function Load_ThongKeBieuMau_List() As DataTable
            ' Only the ID and name of each template are selected, ordered by ID_thong_ke_bieu_mau,
            ' so callers list them in that order.
            Return UDB.SelectTable("SELECT ID_thong_ke_bieu_mau, Ten_thong_ke_bieu_mau FROM hrThongKeBieuMau ORDER BY ID_thong_ke_bieu_mau")
        End Function
    End Class
End Namespace
