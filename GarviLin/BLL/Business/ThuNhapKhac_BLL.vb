Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Other income, houses and land of each person (hrThuNhapKhac), one entry a person.</summary>
    Partial Public Class ThuNhapKhac_BLL
        ''' <summary>
        ''' The constant Chon column (false) gives a grid a tick box per row. Every row of the
        ''' person is returned.
        ''' </summary>
        Public Function Load_ThuNhapKhac(ByVal ID_can_bo As Integer) As DataTable
            Return UDB.SelectTable("SELECT false AS Chon, t.* FROM hrThuNhapKhac t WHERE t.ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' Inserts the ten columns from Params; the person id comes from obj.ID_can_bo.
        ''' </summary>
        Public Function Insert_ThuNhapKhac(ByVal obj As ThuNhapKhac) As Integer
            Return UDB.Execute("INSERT INTO hrThuNhapKhac (ID_can_bo, cac_nguon_khac, nha_duoc_cap, nha_duoc_cap_dien_tich, nha_mua, nha_mua_dien_tich, dat_duoc_cap_dien_tich, " & _
                "dat_mua_dien_tich, dat_san_xuat_kinh_doanh, luong_gia_dinh) VALUES (@ID_can_bo, @cac_nguon_khac, @nha_duoc_cap, @nha_duoc_cap_dien_tich, @nha_mua, " & _
                "@nha_mua_dien_tich, @dat_duoc_cap_dien_tich, @dat_mua_dien_tich, @dat_san_xuat_kinh_doanh, @luong_gia_dinh)", Params(obj))
        End Function

        ''' <summary>
        ''' Keyed on ID_can_bo, so all entries of the person take these values; the person id itself
        ''' cannot change here.
        ''' </summary>
        Public Function Update_ThuNhapKhac(ByVal obj As ThuNhapKhac) As Integer
            Return UDB.Execute("UPDATE hrThuNhapKhac SET cac_nguon_khac = @cac_nguon_khac, nha_duoc_cap = @nha_duoc_cap, nha_duoc_cap_dien_tich = @nha_duoc_cap_dien_tich, " & _
                "nha_mua = @nha_mua, nha_mua_dien_tich = @nha_mua_dien_tich, dat_duoc_cap_dien_tich = @dat_duoc_cap_dien_tich, dat_mua_dien_tich = @dat_mua_dien_tich, " & _
                "dat_san_xuat_kinh_doanh = @dat_san_xuat_kinh_doanh, luong_gia_dinh = @luong_gia_dinh WHERE ID_can_bo = @ID_can_bo", Params(obj))
        End Function

        ''' <summary>
        ''' Removes every entry of the person, not just one row.
        ''' </summary>
        Public Function Delete_ThuNhapKhac(ByVal ID_can_bo As Integer) As Integer
            Return UDB.Execute("DELETE FROM hrThuNhapKhac WHERE ID_can_bo = @ID_can_bo", hrPar("@ID_can_bo", ID_can_bo))
        End Function

        ''' <summary>
        ''' One array serves the insert and the update, so each name must appear in both statements.
        ''' A new column means editing this array and both SQL texts.
        ''' </summary>
        Private Function Params(ByVal obj As ThuNhapKhac) As System.Data.SqlClient.SqlParameter()
            Return New System.Data.SqlClient.SqlParameter() {hrPar("@ID_can_bo", obj.ID_can_bo), hrPar("@cac_nguon_khac", obj.cac_nguon_khac), _
                hrPar("@nha_duoc_cap", obj.nha_duoc_cap), hrPar("@nha_duoc_cap_dien_tich", obj.nha_duoc_cap_dien_tich), hrPar("@nha_mua", obj.nha_mua), _
                hrPar("@nha_mua_dien_tich", obj.nha_mua_dien_tich), hrPar("@dat_duoc_cap_dien_tich", obj.dat_duoc_cap_dien_tich), _
                hrPar("@dat_mua_dien_tich", obj.dat_mua_dien_tich), hrPar("@dat_san_xuat_kinh_doanh", obj.dat_san_xuat_kinh_doanh), hrPar("@luong_gia_dinh", obj.luong_gia_dinh)}
        End Function
    End Class
End Namespace
