Imports System.Data.SqlClient

Namespace GarviLin.BLL.Business
    ''' <summary>Parameters of the personnel classes' SQL.</summary>
    Friend Module hrSql
        ''' <summary>The columns of a person that the lists show and filter on (hs is hrHoSoChinh), with the current contract type and post.</summary>
        Friend Const hrCanBoCot As String = "hs.Ma_can_bo, hs.Ho_ten, hs.Ngay_sinh, hs.ID_gioi_tinh, gt.Gioi_tinh, hs.ID_phong_ban, pb.Ten_phong_ban, " & _
            "hs.ID_trang_thai_lam_viec, (SELECT h.ID_loai_hop_dong FROM hrBienCheHopDong h WHERE h.ID_can_bo = hs.ID_can_bo " & _
            "ORDER BY h.Hieu_luc_hop_dong DESC, h.Ngay_bat_dau_hop_dong DESC NULLS LAST LIMIT 1) AS ID_loai_hop_dong, " & _
            "(SELECT b.ID_chuc_vu FROM hrBoNhiemChucVu b WHERE b.ID_can_bo = hs.ID_can_bo ORDER BY b.Trang_thai_hieu_luc DESC, b.Tu_ngay_bo_nhiem DESC NULLS LAST LIMIT 1) AS ID_chuc_vu"
        ''' <summary>The joins that hrCanBoCot reads from.</summary>
        Friend Const hrCanBoJoin As String = " LEFT JOIN hrGioiTinh gt ON gt.ID_gioi_tinh = hs.ID_gioi_tinh LEFT JOIN hrPhongBan pb ON pb.ID_phong_ban = hs.ID_phong_ban "

        ''' <summary>A parameter whose value is NULL where the entity left it unset (Nothing, or a date never given).</summary>
        Friend Function hrPar(ByVal Name As String, ByVal Value As Object) As SqlParameter
            If Value Is Nothing OrElse (TypeOf Value Is Date AndAlso CDate(Value) = Date.MinValue) Then
                Return New SqlParameter(Name, DBNull.Value)
            End If
            Return New SqlParameter(Name, Value)
        End Function
    End Module
End Namespace
