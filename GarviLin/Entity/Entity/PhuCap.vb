Namespace GarviLin.Entity.Entity
    ''' <summary>A current allowance of one person (hrPhuCap), one per allowance type.</summary>
    Partial Public Class PhuCap
        ''' <summary>
        ''' He_so_phu_cap, Phan_tram_huong_phu_cap and So_tien_phu_cap are independent Doubles
        ''' defaulting to 0. The amount is stored, not derived here.
        ''' </summary>
        Public He_so_phu_cap As Double
        Public ID_can_bo As Integer
        ''' <summary>
        ''' Nothing in the class enforces one record per ID_can_bo and ID_loai_phu_cap pair.
        ''' </summary>
        Public ID_loai_phu_cap As Integer
        Public Ngay_huong_phu_cap As Date
        Public Phan_tram_huong_phu_cap As Double
        Public So_tien_phu_cap As Double
        Public ID_phu_cap As Integer
        Public CreateUserName As String = ""
        Public ModifyUserName As String = ""
        Public CreateDate As Date
        Public ModifyDate As Date
    End Class
End Namespace
