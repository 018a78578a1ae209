Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class PhongBan_BLL
        ''' <summary>The departments of unit ID_don_vi.</summary>
        Public Function Load_PhongBan_DonVi_List_ID_dv(ByVal ID_don_vi As Integer) As DataTable
            Return UDB.SelectTable("SELECT * FROM hrPhongBan WHERE ID_don_vi = @ID_don_vi ORDER BY Ma_phong_ban", New SqlParameter("@ID_don_vi", ID_don_vi))
        End Function

        ''' <summary>The departments of unit ID_don_vi that are in ID_phong_ban_access_list (all when it is empty).</summary>
        Public Function Load_PhongBan_DonVi_List(ByVal ID_don_vi As Integer, ByVal ID_phong_ban_access_list As String) As DataTable
            Return UDB.SelectTable("SELECT * FROM hrPhongBan WHERE ID_don_vi = @ID_don_vi AND (@List = '' OR ID_phong_ban = ANY (hr_id_list(@List))) " & _
                "ORDER BY Ma_phong_ban", New SqlParameter("@ID_don_vi", ID_don_vi), New SqlParameter("@List", ID_phong_ban_access_list & ""))
        End Function

        ''' <summary>The departments of ID_phong_ban_list (all when it is empty).</summary>
        Public Function Load_PhongBan_List(ByVal ID_phong_ban_list As String) As DataTable
            Return UDB.SelectTable("SELECT * FROM hrPhongBan WHERE @List = '' OR ID_phong_ban = ANY (hr_id_list(@List)) ORDER BY Ma_phong_ban", _
                New SqlParameter("@List", ID_phong_ban_list & ""))
        End Function
    End Class
End Namespace
