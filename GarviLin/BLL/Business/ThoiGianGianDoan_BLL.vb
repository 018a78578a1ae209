Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Breaks in service (hrThoiGianGianDoan).</summary>
    Partial Public Class ThoiGianGianDoan_BLL
        ''' <summary>The breaks of the people of the departments in the comma-separated list.</summary>
        Public Function Load_ThoiGianGianDoan_List(ByVal ID_phong_ban_list As String) As DataTable
            Return UDB.SelectTable("SELECT hs.Ma_can_bo, hs.Ho_ten, g.* FROM hrThoiGianGianDoan g JOIN hrHoSoChinh hs ON hs.ID_can_bo = g.ID_can_bo " & _
                "WHERE hs.ID_phong_ban = ANY(hr_id_list(@ID_phong_ban_list)) ORDER BY g.ID_can_bo, g.Tu_ngay", hrPar("@ID_phong_ban_list", ID_phong_ban_list))
        End Function
    End Class
End Namespace
