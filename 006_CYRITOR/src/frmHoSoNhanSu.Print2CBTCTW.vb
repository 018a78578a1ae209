' Builds and shows a printable personnel profile for the staff member whose id is held in
' ID_can_bo, using the report template named by the caller. Print_2C_BTCTW loads a one-row main
' profile table and many related tables through business-layer classes. It adds any missing
' columns to the main table and fills its row 0 with formatted and looked-up values: the photo
' from Load_Anh, other information, current salary, highest award and discipline, top
' foreign-language qualification and current position. Training and salary history are reshaped
' for sub-sections, with salary history pivoted into a three-row, twelve-column grid. ID_can_bo
' must be set before the call, and any exception shows a message instead of the report.
#Region "Imports"
Imports CYRITOR.mdlMain
Imports GarviLin.UniLibrary
Imports System.Data
Imports System.IO
Imports GarviLin.BLL.Business
Imports GarviLin.hrUniLibrary
Imports Microsoft.VisualBasic.FileIO
#End Region

Partial Public Class frmHoSoNhanSu
    Inherits System.Windows.Forms.Form

#Region "Declare of variables and constant"


#End Region


#Region "Property of form"
    ' ID_can_bo

    Private Function Load_Anh(ByVal ID_can_bo As Integer) As Byte()
        ' Returns the photo bytes for the given staff id, or Nothing when the download yields no
        ' bytes. On an exception it also returns Nothing, because the Catch shows a message and
        ' the function ends without a Return, so the caller leaves the Anh column empty.
        Try
            Dim objReports As New Reports
            Dim FILE_NAME As String = ""
            Dim bytes() As Byte = Nothing
            ' bytes is read after this call, so DownloadFile_HoSoAnh is expected to fill it
            ' through its argument; FILE_NAME is passed the same way but is not read afterwards.
            objReports.DownloadFile_HoSoAnh(ID_can_bo, FILE_NAME, bytes)
            If Not bytes Is Nothing Then
                Dim ms As New IO.MemoryStream(bytes)
                ms = Nothing
            End If
            Return bytes
        Catch ex As Exception
            ' The message box is informational only; the caller continues and prints the profile
            ' without a photo.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Function

    ''' <summary>
    ''' Backs onto mID_can_bo. Print_2C_BTCTW reads this value both through the property and through
    ''' the field directly, so the two always agree.
    ''' </summary>
    Public Property ID_can_bo() As Integer
        Get
            Return mID_can_bo
        End Get
        Set(ByVal value As Integer)
            mID_can_bo = value
        End Set
    End Property

    ''' <summary>
    ''' Plain pass-through to mID_phong_ban_list; nothing in Print_2C_BTCTW reads it.
    ''' </summary>
    Public Property ID_phong_ban_list() As String
        Get
            Return mID_phong_ban_list
        End Get
        Set(ByVal value As String)
            mID_phong_ban_list = value
        End Set
    End Property

#End Region

#Region "Print_2C_BTCTW"
    ''' <summary>
    ''' Bieu_mau is passed unchanged to the report viewer as the template name. Every step below
    ''' writes into row 0 of mdtHS, so the profile query must return at least one row. With no rows,
    ''' the first Rows(0) access throws and the Catch reports it.
    ''' </summary>
    Private Sub Print_2C_BTCTW(ByVal Bieu_mau As String)
        Try
            Dim objhoso_BLL As New HoSoChinh_BLL
            Dim object_hscn_BLL As New HoSoChinhTri_BLL
            Dim objQH_BLL As New QuanHeGiaDinh_BLL
            Dim objDaoTaoBoiDuong_BLL As New DaoTaoBoiDuong_BLL
            Dim objCM_BLL As New DaoTaoChuyenMon_BLL

            Dim objTTK_BLL As New ThongTinKhac_BLL
            Dim objLL As New Luong_BLL
            Dim mdtHS As DataTable
            Dim mdtTTK As DataTable

            Dim obj As New LichSuBanThan_BLL

            ' mdtHS becomes the main data source of the report, and every scalar field on the form
            ' is written into its first row.
            mdtHS = objhoso_BLL.Load_HoSoChinh_Print_Mau2C(ID_can_bo)

            mdtTTK = objTTK_BLL.Load_ThongTinKhac(ID_can_bo)
            ' The Anh column must exist before row 0 receives the photo bytes below. Each Add is
            ' guarded because adding a column name that already exists throws a
            ' DuplicateNameException.
            If Not mdtHS.Columns.Contains("Anh") Then
                mdtHS.Columns.Add("Anh", GetType(System.Byte()))
            End If

            Dim dtLSBT1, dtLSBT2, dtLSBT3, dtLSBT4 As DataTable
            ' The four history tables are declared without instances, so this call must assign all
            ' of them. Later code reads their Rows, and the padding step needs each of them to be
            ' non-null.
            obj.Load_LichSuBanThan_List_2C(ID_can_bo, dtLSBT1, dtLSBT2, dtLSBT3, dtLSBT4)

            Dim Anh() As Byte = Nothing
            ' Anh is written only when bytes came back, so a missing photo leaves the cell as
            ' DBNull rather than an empty array.
            Anh = Load_Anh(ID_can_bo)
            If Not Anh Is Nothing Then
                mdtHS.Rows(0).Item("Anh") = Anh
            End If
            ' This repeats the earlier check. Every guarded Add in this run is a no-op when the
            ' query already returned the column, so the report always finds each field it binds,
            ' even if some are left empty.
            If Not mdtHS.Columns.Contains("Anh") Then
                mdtHS.Columns.Add("Anh", GetType(System.Byte()))
            End If
            If Not mdtHS.Columns.Contains("Ten_goi_khac") Then
                mdtHS.Columns.Add("Ten_goi_khac", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("cap_uy_hien_tai") Then
                mdtHS.Columns.Add("cap_uy_hien_tai", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("cap_uy_kiem") Then
                mdtHS.Columns.Add("cap_uy_kiem", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ten_chuc_vu1") Then
                mdtHS.Columns.Add("Ten_chuc_vu1", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Phu_cap_chuc_vu1") Then
                mdtHS.Columns.Add("Phu_cap_chuc_vu1", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ngay_sinh ") Then
                mdtHS.Columns.Add("Ngay_sinh ", GetType(System.DateTime))
            End If
            If Not mdtHS.Columns.Contains("Dia_chi_noi_sinh") Then
                mdtHS.Columns.Add("Dia_chi_noi_sinh", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Dia_chi_que_quan") Then
                mdtHS.Columns.Add("Dia_chi_que_quan", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ten_huyen_que_quan") Then
                mdtHS.Columns.Add("Ten_huyen_que_quan", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ten_tinh_que_quan") Then
                mdtHS.Columns.Add("Ten_tinh_que_quan", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Dia_chi_noi_o") Then
                mdtHS.Columns.Add("Dia_chi_noi_o", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Dien_thoai_di_dong") Then
                mdtHS.Columns.Add("Dien_thoai_di_dong", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Dia_chi_thuong_tru ") Then
                mdtHS.Columns.Add("Dia_chi_thuong_tru ", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ten_dan_toc") Then
                mdtHS.Columns.Add("Ten_dan_toc", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ton_giao") Then
                mdtHS.Columns.Add("Ton_giao", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Thanh_phan_gia_dinh") Then
                mdtHS.Columns.Add("Thanh_phan_gia_dinh", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Nghe_nghiep_tuyen_dung") Then
                mdtHS.Columns.Add("Nghe_nghiep_tuyen_dung", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ngay_tuyen_dung") Then
                mdtHS.Columns.Add("Ngay_tuyen_dung", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Don_vi_tuyen_dung") Then
                mdtHS.Columns.Add("Don_vi_tuyen_dung", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ngay_bat_dau_lam_viec") Then
                mdtHS.Columns.Add("Ngay_bat_dau_lam_viec", GetType(System.DateTime))
            End If
            If Not mdtHS.Columns.Contains("Ngay_tham_gia_CM") Then
                mdtHS.Columns.Add("Ngay_tham_gia_CM", GetType(System.DateTime))
            End If
            If Not mdtHS.Columns.Contains("Ngay_vao_dang") Then
                mdtHS.Columns.Add("Ngay_vao_dang", GetType(System.DateTime))
            End If
            If Not mdtHS.Columns.Contains("Ngay_vao_dang_chinh_thuc") Then
                mdtHS.Columns.Add("Ngay_vao_dang_chinh_thuc", GetType(System.DateTime))
            End If
            If Not mdtHS.Columns.Contains("Tham_gia_to_chuc_chinh_tri_xa_hoi") Then
                mdtHS.Columns.Add("Tham_gia_to_chuc_chinh_tri_xa_hoi", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ngay_nhap_ngu") Then
                mdtHS.Columns.Add("Ngay_nhap_ngu", GetType(System.DateTime))
            End If
            If Not mdtHS.Columns.Contains("Ngay_xuat_ngu") Then
                mdtHS.Columns.Add("Ngay_xuat_ngu", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Cap_bac") Then
                mdtHS.Columns.Add("Cap_bac", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Trinh_do_giao_duc_pho_thong") Then
                mdtHS.Columns.Add("Trinh_do_giao_duc_pho_thong", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ten_trinh_do_dao_tao") Then
                mdtHS.Columns.Add("Ten_trinh_do_dao_tao", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ten_loai_van_bang_ll_chinh_tri") Then
                mdtHS.Columns.Add("Ten_loai_van_bang_ll_chinh_tri", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ngoai_ngu") Then
                mdtHS.Columns.Add("Ngoai_ngu", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Cong_viec_duoc_giao") Then
                mdtHS.Columns.Add("Cong_viec_duoc_giao", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ten_ngach_luong") Then
                mdtHS.Columns.Add("Ten_ngach_luong", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ma_ngach_luong") Then
                mdtHS.Columns.Add("Ma_ngach_luong", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("He_so_luong") Then
                mdtHS.Columns.Add("He_so_luong", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Ngay_huong_luong") Then
                mdtHS.Columns.Add("Ngay_huong_luong", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("Danh_hieu_phong_tang") Then
                mdtHS.Columns.Add("Danh_hieu_phong_tang", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("So_truong_cong_tac") Then
                mdtHS.Columns.Add("So_truong_cong_tac", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("cong_viec_da_lam_lau_nhat") Then
                mdtHS.Columns.Add("cong_viec_da_lam_lau_nhat", GetType(System.String))
            End If
            If Not mdtHS.Columns.Contains("khen_thuong") Then
                mdtHS.Columns.Add("khen_thuong", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Tinh_trang_suc_khoe") Then
                mdtHS.Columns.Add("Tinh_trang_suc_khoe", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Chieu_cao") Then
                mdtHS.Columns.Add("Chieu_cao", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Can_nang") Then
                mdtHS.Columns.Add("Can_nang", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Nhom_mau") Then
                mdtHS.Columns.Add("Nhom_mau", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("So_CMND") Then
                mdtHS.Columns.Add("So_CMND", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Muc_do_thuong_tat") Then
                mdtHS.Columns.Add("Muc_do_thuong_tat", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Thanh_phan_gia_dinh") Then
                mdtHS.Columns.Add("Thanh_phan_gia_dinh", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Ten_gia_dinh_liet_si") Then
                mdtHS.Columns.Add("Ten_gia_dinh_liet_si", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("cap_uy_hien_tai") Then
                mdtHS.Columns.Add("cap_uy_hien_tai", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("cap_uy_kiem") Then
                mdtHS.Columns.Add("cap_uy_kiem", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("cong_viec_da_lam_lau_nhat") Then
                mdtHS.Columns.Add("cong_viec_da_lam_lau_nhat", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Cac_nguon_thu_khac") Then
                mdtHS.Columns.Add("Cac_nguon_thu_khac", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Nha_duoc_cap") Then
                mdtHS.Columns.Add("Nha_duoc_cap", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Dien_tich_dat_duoc_cap") Then
                mdtHS.Columns.Add("Dien_tich_dat_duoc_cap", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Nha_mua") Then
                mdtHS.Columns.Add("Nha_mua", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Dien_tich_nha_mua") Then
                mdtHS.Columns.Add("Dien_tich_nha_mua", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Dat_san_xuat_kinh_doanh") Then
                mdtHS.Columns.Add("Dat_san_xuat_kinh_doanh", GetType(System.String))
            End If

            If Not mdtHS.Columns.Contains("Luong_gia_dinh") Then
                mdtHS.Columns.Add("Luong_gia_dinh", GetType(System.String))
            End If


            ' The full name is shown in capitals on the form; the stored value in the table is
            ' overwritten, not copied.
            mdtHS.Rows(0).Item("Ho_ten") = mdtHS.Rows(0).Item("Ho_ten").ToString.ToUpper

            Dim strNgay_sinh As String = ""

            ' This assumes the birth date text is laid out as dd/MM/yyyy. "15/03/1980" becomes "15
            ' tháng 03 năm 1980". Text shorter than seven characters makes Substring throw, so the
            ' Catch ends the print.
            strNgay_sinh = mdtHS.Rows(0).Item("Ngay_sinh").ToString.Substring(0, 2) + " tháng " + mdtHS.Rows(0).Item("Ngay_sinh").ToString.Substring(3, 2) + " năm " + mdtHS.Rows(0).Item("Ngay_sinh").ToString.Substring(6)

            ' The formatted string replaces the date in the same column, so that column must
            ' accept string values.
            mdtHS.Rows(0).Item("Ngay_sinh") = strNgay_sinh

            ' VB's Or evaluates both sides, so CBool always runs. "1", "True" or any non-zero
            ' number gives "Có", and "0" or "False" gives "Không". Empty or non-numeric text
            ' throws an InvalidCastException, which ends the print through the Catch.
            If mdtHS.Rows(0).Item("Gia_dinh_liet_si").ToString() = "1" Or CBool(mdtHS.Rows(0).Item("Gia_dinh_liet_si").ToString()) Then
                mdtHS.Rows(0).Item("Ten_gia_dinh_liet_si") = "Có"
            Else
                mdtHS.Rows(0).Item("Ten_gia_dinh_liet_si") = "Không"
            End If

            ' Only the first row of the other-information table is used. When it has no rows,
            ' these ten fields keep whatever the profile query returned, or DBNull for columns
            ' added above.
            If mdtTTK.Rows.Count > 0 Then
                mdtHS.Rows(0).Item("cap_uy_hien_tai") = mdtTTK.Rows(0).Item("cap_uy_hien_tai").ToString
                mdtHS.Rows(0).Item("cap_uy_kiem") = mdtTTK.Rows(0).Item("cap_uy_kiem").ToString

                mdtHS.Rows(0).Item("cong_viec_da_lam_lau_nhat") = mdtTTK.Rows(0).Item("cong_viec_da_lam_lau_nhat").ToString

                mdtHS.Rows(0).Item("Cac_nguon_thu_khac") = mdtTTK.Rows(0).Item("Cac_nguon_thu_khac").ToString

                mdtHS.Rows(0).Item("Nha_duoc_cap") = mdtTTK.Rows(0).Item("Nha_duoc_cap").ToString

                mdtHS.Rows(0).Item("Dien_tich_dat_duoc_cap") = mdtTTK.Rows(0).Item("Dien_tich_dat_duoc_cap").ToString

                mdtHS.Rows(0).Item("Nha_mua") = mdtTTK.Rows(0).Item("Nha_mua").ToString

                mdtHS.Rows(0).Item("Dien_tich_nha_mua") = mdtTTK.Rows(0).Item("Dien_tich_nha_mua").ToString

                mdtHS.Rows(0).Item("Dat_san_xuat_kinh_doanh") = mdtTTK.Rows(0).Item("Dat_san_xuat_kinh_doanh").ToString

                mdtHS.Rows(0).Item("Luong_gia_dinh") = mdtTTK.Rows(0).Item("Luong_gia_dinh").ToString
            End If

            ' The first salary row is taken as the current salary. Its four values are copied as
            ' text, so the form prints them exactly as ToString renders them.
            Dim tbLuong As DataTable = objLL.Load_Luong(mID_can_bo)
            If tbLuong.Rows.Count > 0 Then
                mdtHS.Rows(0).Item("Ten_ngach_luong") = tbLuong.Rows(0).Item("Ten_ngach_luong").ToString
                mdtHS.Rows(0).Item("Ma_ngach_luong") = tbLuong.Rows(0).Item("Ma_ngach_luong").ToString
                mdtHS.Rows(0).Item("He_so_luong") = tbLuong.Rows(0).Item("He_so_luong").ToString
                mdtHS.Rows(0).Item("Ngay_huong_luong") = tbLuong.Rows(0).Item("Ngay_huong_luong").ToString
            End If

            'Load dữ liệu đào tạo bồi dưỡng
            Dim dtDTCM As DataTable = objCM_BLL.Load_DaoTaoChuyenMon_List(ID_can_bo)
            Dim dtBoiDuong As DataTable = objDaoTaoBoiDuong_BLL.Load_DaoTaoBoiDuong_List(ID_can_bo)
            ' Merges formal training and short courses into one sub-report table with five text
            ' columns. Formal training rows come first, then course rows, each keeping its loaded
            ' order.
            Dim dtDaoTao As New DataTable
            dtDaoTao.Columns.Add("Ten_co_so_dao_tao_boi_duong")
            dtDaoTao.Columns.Add("Chuyen_nganh_dao_tao_boi_duong")
            dtDaoTao.Columns.Add("Tu_thang_nam_den_thang_nam")
            dtDaoTao.Columns.Add("Hinh_thuc_dao_tao_boi_duong")
            dtDaoTao.Columns.Add("Van_bang_dao_tao_boi_duong")


            Dim dtr_new As DataRow
            For i As Integer = 0 To dtDTCM.Rows.Count - 1
                dtr_new = dtDaoTao.NewRow
                dtr_new("Ten_co_so_dao_tao_boi_duong") = dtDTCM.Rows(i)("Ten_truong_dao_tao")
                dtr_new("Chuyen_nganh_dao_tao_boi_duong") = dtDTCM.Rows(i)("Chuyen_nganh_dao_tao")
                ' The start and end are joined with a line break so that the period prints on two
                ' lines in one cell, for example "09/2005" above "06/2009".
                dtr_new("Tu_thang_nam_den_thang_nam") = dtDTCM.Rows(i)("Tu_thang_nam_dao_tao") & vbCrLf & dtDTCM.Rows(i)("Den_thang_nam_dao_tao")
                dtr_new("Hinh_thuc_dao_tao_boi_duong") = dtDTCM.Rows(i)("Hinh_thuc_dao_tao")
                dtr_new("Van_bang_dao_tao_boi_duong") = dtDTCM.Rows(i)("Ten_trinh_do_dao_tao")
                dtDaoTao.Rows.Add(dtr_new)
            Next

            ' Course rows map the issuing unit to the school column and the course type to the
            ' specialty column.
            For i As Integer = 0 To dtBoiDuong.Rows.Count - 1
                dtr_new = dtDaoTao.NewRow
                dtr_new("Ten_co_so_dao_tao_boi_duong") = dtBoiDuong.Rows(i)("Ten_don_vi_boi_duong")
                dtr_new("Chuyen_nganh_dao_tao_boi_duong") = dtBoiDuong.Rows(i)("Ten_loai_boi_duong")
                dtr_new("Tu_thang_nam_den_thang_nam") = dtBoiDuong.Rows(i)("Tu_thang_nam_boi_duong") & vbCrLf & dtBoiDuong.Rows(i)("Den_thang_nam_boi_duong")
                ' Courses have no training form, so that cell is left blank rather than DBNull.
                dtr_new("Hinh_thuc_dao_tao_boi_duong") = ""
                dtr_new("Van_bang_dao_tao_boi_duong") = dtBoiDuong.Rows(i)("Ten_loai_van_bang")

                dtDaoTao.Rows.Add(dtr_new)
            Next

            'Lấy dữ liệu quan hệ gia đình
            Dim dt_qh_BT As DataTable = objQH_BLL.Load_QuanHeGiaDinhBanThan(ID_can_bo)
            Dim dt_qh_BV As DataTable = objQH_BLL.Load_QuanHeGiaDinhBenVo(ID_can_bo)

            'Quá trình công tác
            Dim dt_qtct As New DataTable
            Dim objCongTacNgoaiDonVi As New CongTacTrongNuoc_BLL
            ' The in-country work history is passed to the report unchanged.
            dt_qtct = objCongTacNgoaiDonVi.Load_CongTacTrongNuoc_List(ID_can_bo)

            'Quá trinh lương
            Dim obj_QTL As New LuongQuaTrinh_BLL
            Dim dt_qtl As DataTable = obj_QTL.Load_LuongQuaTrinh(ID_can_bo)
            Dim dt_new As New DataTable
            dt_new.Columns.Add("Tu_ngay_luong_qua_trinh", GetType(String))
            dt_new.Columns.Add("Ten_ngach_luong_qua_trinh", GetType(String))
            dt_new.Columns.Add("Bac_luong_qua_trinh", GetType(String))
            dt_new.Columns.Add("He_so_luong_qua_trinh", GetType(String))


            ' The view is built over a copy, so filtering and sorting never touch dt_qtl itself.
            ' Sorting ascending by end date puts the earliest-ending match at dv(0), and DataView
            ' sorts DBNull first.
            Dim dv As DataView = dt_qtl.Copy.DefaultView
            dv.Sort = "Den_ngay_luong_qua_trinh"

            For i As Integer = 0 To dt_qtl.Rows.Count - 1
                ' This matches every salary row with the same grade, step and coefficient as row
                ' i. The values are pasted into the filter unquoted; the coefficient is written
                ' with the invariant culture, so 2.67 and never "2,67" under the users' settings.
                dv.RowFilter = "ID_ngach_luong_qua_trinh = " & dt_qtl.Rows(i)("ID_ngach_luong_qua_trinh").ToString & " And " & "Bac_luong_qua_trinh = " & dt_qtl.Rows(i)("Bac_luong_qua_trinh").ToString & " And " & "He_so_luong_qua_trinh =" & Convert.ToString(dt_qtl.Rows(i)("He_so_luong_qua_trinh"), Globalization.CultureInfo.InvariantCulture)

                ' When two or more salary periods share the same grade, step and coefficient, row
                ' i takes the values of the earliest-ending match, including its start date. For
                ' example, periods from 01/2010 and 01/2013 with identical grade, step 2 and
                ' coefficient 2.67 both become entries with start 01/2010. dt_new always ends up
                ' with exactly as many rows as dt_qtl; rows are replaced, never dropped.
                If dv.Count > 1 Then
                    Dim r As DataRow
                    r = dt_new.NewRow()
                    r("Tu_ngay_luong_qua_trinh") = dv(0)("Tu_ngay_luong_qua_trinh")
                    r("Ten_ngach_luong_qua_trinh") = dv(0)("Ten_ngach_luong_qua_trinh")
                    r("Bac_luong_qua_trinh") = dv(0)("Bac_luong_qua_trinh")
                    r("He_so_luong_qua_trinh") = dv(0)("He_so_luong_qua_trinh")
                    dt_new.Rows.Add(r)
                Else
                    ' A salary period with no duplicate is copied as it stands.
                    Dim r As DataRow
                    r = dt_new.NewRow()
                    r("Tu_ngay_luong_qua_trinh") = dt_qtl.Rows(i)("Tu_ngay_luong_qua_trinh")
                    r("Ten_ngach_luong_qua_trinh") = dt_qtl.Rows(i)("Ten_ngach_luong_qua_trinh")
                    r("Bac_luong_qua_trinh") = dt_qtl.Rows(i)("Bac_luong_qua_trinh")
                    r("He_so_luong_qua_trinh") = dt_qtl.Rows(i)("He_so_luong_qua_trinh")
                    dt_new.Rows.Add(r)
                End If
            Next
            dt_new.AcceptChanges()
            ' This is the pivot behind the salary-history section. It has three fixed rows, one
            ' each for month/year, grade/step and coefficient, plus a label column cotTieuDe. Each
            ' salary entry becomes one of the twelve columns cot0..cot11.
            Dim dt_Luong_Qua_trinh = New DataTable
            dt_Luong_Qua_trinh.Columns.Add("cotTieuDe", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot0", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot1", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot2", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot3", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot4", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot5", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot6", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot7", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot8", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot9", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot10", GetType(String))
            dt_Luong_Qua_trinh.Columns.Add("cot11", GetType(String))

            Dim dtr_Luong_Qua_trinh As DataRow
            ' The three label rows are added in this order because later code addresses them as
            ' Rows(0), Rows(1) and Rows(2).
            dtr_Luong_Qua_trinh = dt_Luong_Qua_trinh.NewRow
            dtr_Luong_Qua_trinh("cotTieuDe") = "Tháng/năm: "
            dt_Luong_Qua_trinh.Rows.Add(dtr_Luong_Qua_trinh)

            dtr_Luong_Qua_trinh = dt_Luong_Qua_trinh.NewRow
            dtr_Luong_Qua_trinh("cotTieuDe") = "Ngạch/bậc: "
            dt_Luong_Qua_trinh.Rows.Add(dtr_Luong_Qua_trinh)

            dtr_Luong_Qua_trinh = dt_Luong_Qua_trinh.NewRow
            dtr_Luong_Qua_trinh("cotTieuDe") = "Hệ số lương: "
            dt_Luong_Qua_trinh.Rows.Add(dtr_Luong_Qua_trinh)

            Dim iRow As Integer = 0
            Dim vt As Integer = 0
            ' With more than twelve entries, only the last twelve of dt_new are shown. For
            ' example, 15 entries give vt = 3, so entries 3 through 14 land in cot0 through cot11.
            ' Only this branch reads the deduplicated dt_new; the branch for twelve or fewer reads
            ' dt_qtl directly.
            If dt_new.Rows.Count > 12 Then
                vt = dt_new.Rows.Count - 12
                For iRow = vt To dt_new.Rows.Count - 1
                    If iRow < dt_qtl.Rows.Count Then
                        ' Mid(text, 4, 7) keeps "MM/yyyy" from a "dd/MM/yyyy" start date. Grade
                        ' and step are joined as "name/step", for example "Chuyên viên/3".
                        dt_Luong_Qua_trinh.Rows(0)("cot" + (iRow - vt).ToString) = Mid(dt_new.Rows(iRow)("Tu_ngay_luong_qua_trinh").ToString, 4, 7)
                        dt_Luong_Qua_trinh.Rows(1)("cot" + (iRow - vt).ToString) = dt_new.Rows(iRow)("Ten_ngach_luong_qua_trinh").ToString + "/" + dt_new.Rows(iRow)("Bac_luong_qua_trinh").ToString
                        dt_Luong_Qua_trinh.Rows(2)("cot" + (iRow - vt).ToString) = dt_new.Rows(iRow)("He_so_luong_qua_trinh").ToString
                    Else
                        dt_Luong_Qua_trinh.Rows(0)("cot" + iRow.ToString) = ""
                        dt_Luong_Qua_trinh.Rows(1)("cot" + iRow.ToString) = ""
                        dt_Luong_Qua_trinh.Rows(2)("cot" + iRow.ToString) = ""
                    End If
                Next
            Else
                ' This fills the twelve columns cot0..cot11 in the order of dt_qtl. Entries past
                ' the twelfth are not shown, and unused columns are set to "". Mid(.., 4, 7)
                ' turns "15/03/2010" into "03/2010", and an empty start date (a period imported
                ' without one) into an empty month.
                For iRow = 0 To 11
                    If iRow < dt_qtl.Rows.Count Then
                        dt_Luong_Qua_trinh.Rows(0)("cot" + iRow.ToString) = Mid(dt_qtl.Rows(iRow)("Tu_ngay_luong_qua_trinh").ToString, 4, 7)
                        dt_Luong_Qua_trinh.Rows(1)("cot" + iRow.ToString) = dt_qtl.Rows(iRow)("Ten_ngach_luong_qua_trinh").ToString + "/" + dt_qtl.Rows(iRow)("Bac_luong_qua_trinh").ToString
                        dt_Luong_Qua_trinh.Rows(2)("cot" + iRow.ToString) = dt_qtl.Rows(iRow)("He_so_luong_qua_trinh").ToString
                    Else
                        dt_Luong_Qua_trinh.Rows(0)("cot" + iRow.ToString) = ""
                        dt_Luong_Qua_trinh.Rows(1)("cot" + iRow.ToString) = ""
                        dt_Luong_Qua_trinh.Rows(2)("cot" + iRow.ToString) = ""
                    End If
                Next
            End If


            ' Each empty table is passed through Add_row_trang, and the result replaces the table
            ' before it reaches the report. Tables that already have rows pass through untouched,
            ' so the repeated checks further down change nothing.
            If dt_qh_BT.Rows.Count <= 0 Then dt_qh_BT = Add_row_trang(dt_qh_BT)
            If dt_qh_BV.Rows.Count <= 0 Then dt_qh_BV = Add_row_trang(dt_qh_BV)
            If dtDTCM.Rows.Count <= 0 Then dtDTCM = Add_row_trang(dtDTCM)
            If dtDaoTao.Rows.Count <= 0 Then dtDaoTao = Add_row_trang(dtDaoTao)
            If dtLSBT1.Rows.Count <= 0 Then dtLSBT1 = Add_row_trang(dtLSBT1)
            If dtLSBT2.Rows.Count <= 0 Then dtLSBT2 = Add_row_trang(dtLSBT2)
            If dtLSBT3.Rows.Count <= 0 Then dtLSBT3 = Add_row_trang(dtLSBT3)
            If dtLSBT4.Rows.Count <= 0 Then dtLSBT4 = Add_row_trang(dtLSBT4)
            If dt_qh_BT.Rows.Count <= 0 Then dt_qh_BT = Add_row_trang(dt_qh_BT)
            If dt_qh_BV.Rows.Count <= 0 Then dt_qh_BV = Add_row_trang(dt_qh_BV)

            Dim objKT As New KhenThuong_BLL
            Dim dt_kt As DataTable = objKT.Load_KhenThuong_CaoNhat(ID_can_bo)
            ' This defaults to an empty string so the form shows a blank instead of DBNull when
            ' there is no award.
            mdtHS.Rows(0).Item("khen_thuong") = ""
            If dt_kt.Rows.Count > 0 Then
                ' The award text reads "name, năm " followed by the first ten characters of the
                ' decision date text. For example, a date rendered as "15/03/2010 00:00:00" gives
                ' ", năm 15/03/2010". Date text shorter than ten characters throws.
                mdtHS.Rows(0).Item("khen_thuong") = dt_kt.Rows(0)("Ten_hinh_thuc_khen_thuong").ToString + ", năm " + dt_kt.Rows(0)("Ngay_QD_khen_thuong").ToString.Substring(0, 10)
            End If
            If dt_kt.Rows.Count <= 0 Then dt_kt = Add_row_trang(dt_kt)

            Dim objKL As New KyLuat_BLL
            Dim dt_kl As DataTable = objKL.Load_KyLuat_CaoNhat(ID_can_bo)
            ' This Add is not guarded, so the profile query must not already return a ky_luat
            ' column. If it does, Add throws and the Catch ends the print.
            mdtHS.Columns.Add("ky_luat", GetType(String))
            mdtHS.Rows(0).Item("ky_luat") = ""
            If dt_kl.Rows.Count > 0 Then
                mdtHS.Rows(0).Item("ky_luat") = dt_kl.Rows(0)("Ten_hinh_thuc_ky_luat").ToString + ", năm " + dt_kl.Rows(0)("Ngay_QD_ky_luat").ToString.Substring(0, 10)
            End If
            If dt_kl.Rows.Count <= 0 Then dt_kl = Add_row_trang(dt_kl)

            Dim obj_boi_duong As New DaoTaoBoiDuong_BLL
            Dim dtBoidDuong As DataTable = obj_boi_duong.Load_DaoTaoBoiDuong_List(ID_can_bo)
            ' This tracks the highest Thu_tu_loai_van_bang seen so far among foreign-language
            ' courses. The first such course is always taken while the counter is still 0.
            Dim iThu_tu_van_bangngoai_ngu As Integer = 0
            mdtHS.Rows(0).Item("Ngoai_ngu") = ""
            If dtBoidDuong.Rows.Count > 0 Then
                For i As Integer = 0 To dtBoidDuong.Rows.Count - 1
                    ' The match uses the uppercased course type name, so stored spellings that
                    ' differ only in letter case still count as foreign language.
                    If dtBoidDuong.Rows(i)("Ten_loai_boi_duong").ToString.ToUpper = "NGOẠI NGỮ" Then
                        ' Or evaluates both sides, so the rank is parsed for every
                        ' foreign-language row, and an empty rank throws. With ranks 2, 5 and 3 in
                        ' that order, the row ranked 5 wins and is not replaced by the one ranked
                        ' 3.
                        If iThu_tu_van_bangngoai_ngu = 0 Or iThu_tu_van_bangngoai_ngu < CInt(dtBoidDuong.Rows(i)("Thu_tu_loai_van_bang").ToString) Then
                            mdtHS.Rows(0).Item("Ngoai_ngu") = dtBoidDuong.Rows(i)("Ten_loai_van_bang").ToString
                            iThu_tu_van_bangngoai_ngu = CInt(dtBoidDuong.Rows(i)("Thu_tu_loai_van_bang").ToString)
                        End If
                    End If
                Next
            End If

            Dim dtChuc_vu As DataTable
            Dim object_cv_BLL As New BoNhiemChucVu_BLL
            dtChuc_vu = object_cv_BLL.Load_BoNhiemChucVu_List(ID_can_bo)
            ' Both position fields default to "" so they print blank when no appointment is
            ' active.
            mdtHS.Rows(0).Item("Ten_chuc_vu1") = ""
            mdtHS.Rows(0).Item("Phu_cap_chuc_vu1") = ""
            If dtChuc_vu.Rows.Count > 0 Then
                Dim dv_vs As DataView = dtChuc_vu.DefaultView
                ' The first appointment in list order with Trang_thai_hieu_luc = 1 is taken as the
                ' current position. Setting RowFilter on DefaultView also changes the default view
                ' of dtChuc_vu itself.
                dv_vs.RowFilter = "Trang_thai_hieu_luc = 1"
                If dv_vs.Count > 0 Then
                    mdtHS.Rows(0).Item("Ten_chuc_vu1") = dv_vs(0)("Ten_chuc_vu").ToString
                    mdtHS.Rows(0).Item("Phu_cap_chuc_vu1") = dv_vs(0)("He_so_phu_cap_chuc_vu").ToString
                End If
            End If

            Dim dtThuNhap As New DataTable
            Dim objThuNhap_BLL As New ThuNhapKhac_BLL
            dtThuNhap = objThuNhap_BLL.Load_ThuNhapKhac(ID_can_bo)

            '...Show report
            Dim objReport As New frmReportView
            ' The main one-row table and the template name come first. They are followed by pairs
            ' of a sub-report name and its table, so each name must match the data source name the
            ' template uses. The salary grid goes under QuaTrinhLuong.
            objReport.ShowDialog_ReportSub(Bieu_mau, mdtHS, "QuaTrinhDaoTaoBoiDuong", dtDaoTao, "LichSuBanThan4", dtLSBT4, "QuaTrinhCongTac", dt_qtct, "QuanHeGiaDinhBenVo", dt_qh_BV, "QuanHeGiaDinhBanThan", dt_qh_BT, "LichSuBanThan1", dtLSBT1, "LichSuBanThan2", dtLSBT2, "LichSuBanThan3", dtLSBT3, "QuaTrinhLuong", dt_Luong_Qua_trinh, "", Nothing, "", "", "", "", False)
        Catch ex As Exception
            ' Any exception raised before the viewer opens ends up here. The user sees the
            ' exception text in an information box and no report is shown.
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region


End Class
