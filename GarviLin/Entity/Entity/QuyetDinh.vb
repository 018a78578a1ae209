Namespace GarviLin.Entity.Entity
    ''' <summary>A decision about one person (hrQuyetDinh); several people share a number in a decision for many.</summary>
    Partial Public Class QuyetDinh
        ''' <summary>The kind of a decision, as the index of the form's list of kinds.</summary>
        Public Enum LoaiQuyetDinh
            QuyetDinhNghiHuu = 0
            QuyetDinhNghiViec = 1
            QuyetDinhNghiThaiSan = 2
            QuyetDinhNghiViecTamThoi = 3
            QuyetDinhThuyenChuyen = 4
            QuyetDinhXetLenLuong = 5
            QuyetDinhTroLaiLamViec = 6
            QuyetDinhHuongPhuCapThamNienNghe = 7
        End Enum

        Public CreateDate As Date
        Public CreateUserName As String = ""
        Public Den_ngay As Date
        Public Don_vi_quyet_dinh As String = ""
        Public Ghi_chu As String = ""
        Public ID_can_bo As Integer
        Public ID_phong_ban_cu As Integer
        Public ID_phong_ban_moi As Integer
        Public ID_quyet_dinh As Integer
        Public ID_trang_thai_lam_viec_cu As Integer
        Public ID_trang_thai_lam_viec_moi As Integer
        Public Loai_quyet_dinh As Integer
        Public ModifyDate As Date
        Public ModifyUserName As String = ""
        Public Ngay_quyet_dinh As Date
        Public Nguoi_ky_quyet_dinh As String = ""
        Public Noi_dung_quyet_dinh As String = ""
        Public So_quyet_dinh As String = ""
        Public Tu_ngay As Date
    End Class
End Namespace
