Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Other personal data of each person (hrThongTinKhac).</summary>
    Partial Public Class ThongTinKhac_BLL
        ''' <summary>
        ''' All entries of the person, ordered by id_thong_tin_khac; an unknown ID_can_bo gives an
        ''' empty table.
        ''' </summary>
        Public Function Load_ThongTinKhac(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT * FROM hrThongTinKhac WHERE ID_can_bo = @ID_can_bo ORDER BY id_thong_tin_khac", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' The key id_thong_tin_khac is not among the inserted columns. This statement is the only
        ''' one here that writes ID_can_bo, so it ties the new row to its person.
        ''' </summary>
        Public Function Insert_ThongTinKhac(ByVal obj As ThongTinKhac) As Integer
            Return UDB.Execute("INSERT INTO hrThongTinKhac (ID_can_bo, cap_uy_hien_tai, cap_uy_kiem, cong_viec_da_lam_lau_nhat, Cac_nguon_thu_khac, Nha_duoc_cap, " & _
                "Dien_tich_nha_duoc_cap, Dien_tich_dat_duoc_cap, Nha_mua, Dien_tich_nha_mua, Dien_tich_dat_mua, Dat_san_xuat_kinh_doanh, Luong_gia_dinh) VALUES (@ID_can_bo, " & _
                "@cap_uy_hien_tai, @cap_uy_kiem, @cong_viec_da_lam_lau_nhat, @Cac_nguon_thu_khac, @Nha_duoc_cap, @Dien_tich_nha_duoc_cap, @Dien_tich_dat_duoc_cap, @Nha_mua, " & _
                "@Dien_tich_nha_mua, @Dien_tich_dat_mua, @Dat_san_xuat_kinh_doanh, @Luong_gia_dinh)", Params(obj))
        End Function

        ''' <summary>
        ''' Finds the row by id_thong_tin_khac alone. ID_can_bo is left as inserted, so an entry
        ''' cannot be moved to another person through this call.
        ''' </summary>
        Public Function Update_ThongTinKhac(ByVal obj As ThongTinKhac) As Integer
            Return UDB.Execute("UPDATE hrThongTinKhac SET cap_uy_hien_tai = @cap_uy_hien_tai, cap_uy_kiem = @cap_uy_kiem, cong_viec_da_lam_lau_nhat = @cong_viec_da_lam_lau_nhat, " & _
                "Cac_nguon_thu_khac = @Cac_nguon_thu_khac, Nha_duoc_cap = @Nha_duoc_cap, Dien_tich_nha_duoc_cap = @Dien_tich_nha_duoc_cap, Dien_tich_dat_duoc_cap = @Dien_tich_dat_duoc_cap, " & _
                "Nha_mua = @Nha_mua, Dien_tich_nha_mua = @Dien_tich_nha_mua, Dien_tich_dat_mua = @Dien_tich_dat_mua, Dat_san_xuat_kinh_doanh = @Dat_san_xuat_kinh_doanh, " & _
                "Luong_gia_dinh = @Luong_gia_dinh WHERE id_thong_tin_khac = @id_thong_tin_khac", Params(obj))
        End Function

        ''' <summary>
        ''' One parameter array serves both the INSERT and the UPDATE, so each name here must match
        ''' the placeholders of both texts. A new column has to be added in three places: here, the
        ''' column list with its VALUES, and the SET list.
        ''' </summary>
        Private Function Params(ByVal obj As ThongTinKhac) As System.Data.SqlClient.SqlParameter()
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@id_thong_tin_khac", obj.id_thong_tin_khac), hrPar("@ID_can_bo", obj.ID_can_bo), _
                hrPar("@cap_uy_hien_tai", obj.cap_uy_hien_tai), hrPar("@cap_uy_kiem", obj.cap_uy_kiem), hrPar("@cong_viec_da_lam_lau_nhat", obj.cong_viec_da_lam_lau_nhat), _
                hrPar("@Cac_nguon_thu_khac", obj.Cac_nguon_thu_khac), hrPar("@Nha_duoc_cap", obj.Nha_duoc_cap), hrPar("@Dien_tich_nha_duoc_cap", obj.Dien_tich_nha_duoc_cap), _
                hrPar("@Dien_tich_dat_duoc_cap", obj.Dien_tich_dat_duoc_cap), hrPar("@Nha_mua", obj.Nha_mua), hrPar("@Dien_tich_nha_mua", obj.Dien_tich_nha_mua), _
                hrPar("@Dien_tich_dat_mua", obj.Dien_tich_dat_mua), hrPar("@Dat_san_xuat_kinh_doanh", obj.Dat_san_xuat_kinh_doanh), hrPar("@Luong_gia_dinh", obj.Luong_gia_dinh)}
        End Function
    End Class
End Namespace
