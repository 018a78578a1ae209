Partial Public Class frmNhapKhauDuLieu

    ''' <summary>The stored record of a staff member (a row of Load_HoSoChinh_TheoMa) as an entity: its keys and department.</summary>
    Private Function Converting(ByVal drHoSoChinh As DataRow) As HoSoChinh
        Dim objHoSoChinh As New HoSoChinh
        If drHoSoChinh("ID_can_bo").ToString <> "" Then objHoSoChinh.ID_can_bo = CInt(drHoSoChinh("ID_can_bo").ToString)
        objHoSoChinh.Ma_can_bo = drHoSoChinh("Ma_can_bo").ToString
        objHoSoChinh.Ho_ten = drHoSoChinh("Ho_ten").ToString
        If drHoSoChinh("ID_phong_ban").ToString <> "" Then objHoSoChinh.ID_phong_ban = CInt(drHoSoChinh("ID_phong_ban").ToString)
        Return objHoSoChinh
    End Function
End Class
