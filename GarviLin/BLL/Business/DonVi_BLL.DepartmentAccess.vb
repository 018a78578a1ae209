Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class DonVi_BLL
        ''' <summary>
        ''' The units that hold a department of ID_phong_ban_access_list ("1,4"); every unit when the
        ''' list is empty (a user with access to all departments).
        ''' </summary>
        Public Function Load_DonVi_List(ByVal ID_phong_ban_access_list As String) As DataTable
            Return UDB.SelectTable("SELECT * FROM hrDonVi d WHERE @List = '' OR EXISTS (SELECT 1 FROM hrPhongBan p WHERE p.ID_don_vi = d.ID_don_vi " & _
                "AND p.ID_phong_ban = ANY (hr_id_list(@List))) ORDER BY d.Ma_don_vi", New SqlParameter("@List", ID_phong_ban_access_list & ""))
        End Function
    End Class
End Namespace
