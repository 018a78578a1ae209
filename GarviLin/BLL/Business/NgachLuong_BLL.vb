Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The pay scales (hrNgachLuong) with their grades (hrBacLuong).</summary>
    Partial Public Class NgachLuong_BLL
        ''' <summary>One row for each grade of each scale: the scale's years between raises and number of grades, the grade's coefficient.</summary>
        Public Function Load_NgachLuong_BacLuong_List() As DataTable
            Return UDB.SelectTable("SELECT n.ID_ngach_luong, n.Ma_ngach_luong, n.Ten_ngach_luong, n.So_nam_nang_bac, n.So_bac_luong, b.Bac_luong, b.He_so_luong " & _
                "FROM hrNgachLuong n LEFT JOIN hrBacLuong b ON b.ID_ngach_luong = n.ID_ngach_luong ORDER BY n.ID_ngach_luong, b.Bac_luong")
        End Function
    End Class
End Namespace
