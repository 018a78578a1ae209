Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Pay and allowances of one person taken together.</summary>
    Partial Public Class QuanLyLuongVaPhuCap_BLL
        ''' <summary>The person's current pay, allowances and their sum (Tong_tien_luong_phu_cap).</summary>
        Public Function Load_QuanLyLuongVaPhuCap_CanBo(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT l.ID_can_bo, l.So_tien_luong, COALESCE(p.Tong_phu_cap, 0) AS Tong_tien_phu_cap, " & _
                "COALESCE(l.So_tien_luong, 0) + COALESCE(p.Tong_phu_cap, 0) AS Tong_tien_luong_phu_cap FROM hrLuong l " & _
                "LEFT JOIN (SELECT ID_can_bo, SUM(COALESCE(So_tien_phu_cap, 0)) AS Tong_phu_cap FROM hrPhuCap GROUP BY ID_can_bo) p ON p.ID_can_bo = l.ID_can_bo " & _
                "WHERE l.ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function
    End Class
End Namespace
