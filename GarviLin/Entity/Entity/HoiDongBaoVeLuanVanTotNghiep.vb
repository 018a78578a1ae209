Namespace GarviLin.Entity.Entity
    Partial Public Class HoiDongBaoVeLuanVanTotNghiep
        ''' <summary>
        ''' Unlike most entities here, this class uses auto-implemented properties, so reflection or
        ''' data binding that looks for properties can see them. ID_hoi_dong defaults to 0.
        ''' </summary>
        Public Property ID_hoi_dong As Integer
        Public Property Ten_hoi_dong As String = ""
        ''' <summary>
        ''' Nam_hoc is text, not a number, so its format is whatever the caller stores.
        ''' </summary>
        Public Property Nam_hoc As String = ""
        Public Property SoQD_hoi_dong As String = ""
        Public Property NgayQD_hoi_dong As Date
        Public Property Ngay_bao_ve As Date
        Public Property Dia_diem_bao_ve As String = ""
        ''' <summary>
        ''' Up to five members are held in parallel numbered slots. Ho_ten_thanh_vienN,
        ''' Vai_tro_thanh_vienN and Don_vi_cong_tacN with the same N describe one member, and an
        ''' unused slot stays the empty string.
        ''' </summary>
        Public Property Ho_ten_thanh_vien1 As String = ""
        Public Property Ho_ten_thanh_vien2 As String = ""
        Public Property Ho_ten_thanh_vien3 As String = ""
        Public Property Ho_ten_thanh_vien4 As String = ""
        Public Property Ho_ten_thanh_vien5 As String = ""
        Public Property Vai_tro_thanh_vien1 As String = ""
        Public Property Vai_tro_thanh_vien2 As String = ""
        Public Property Vai_tro_thanh_vien3 As String = ""
        Public Property Vai_tro_thanh_vien4 As String = ""
        Public Property Vai_tro_thanh_vien5 As String = ""
        Public Property Don_vi_cong_tac1 As String = ""
        Public Property Don_vi_cong_tac2 As String = ""
        Public Property Don_vi_cong_tac3 As String = ""
        Public Property Don_vi_cong_tac4 As String = ""
        Public Property Don_vi_cong_tac5 As String = ""
    End Class
End Namespace
