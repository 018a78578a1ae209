Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports System
Imports GarviLin.BLL.Business.Luong
Partial Public Class LuongVaPhuCap
    Inherits System.Windows.Forms.UserControl

#Region "Danh mục"

    ''' <summary>
    ''' Fills the catalog lists for both the current-salary inputs and the history inputs. Each pair
    ''' is bound to the same table and the same value and display columns, so a value picked in one
    ''' list is also valid in the other.
    ''' </summary>
    Private Sub Load_danh_muc()
        'mẫu danh mục dữ liệu luôn được sủ dụng ở đây
        'load danh mục ngạch lương
        Danh_muc(cmbNgach_luong, "hrNgachLuong", "ID_ngach_luong", "Ten_ngach_luong")
        Danh_muc(cmbNgach_luong_qua_trinh, "hrNgachLuong", "ID_ngach_luong", "Ten_ngach_luong")
        'load danh mục loại phụ cấp
        Danh_muc(cmbLoai_phu_cap, "hrLoaiPhuCap", "ID_loai_phu_cap", "Ten_phu_cap")
        Danh_muc(cmbLoai_phu_cap_qua_trinh, "hrLoaiPhuCap", "ID_loai_phu_cap", "Ten_phu_cap")
        'load danh mục bậc lương
        Danh_muc(cmbBac_luong, "hrBacLuong", "Bac_luong", "Bac_luong")
        ' Pay step uses Bac_luong as both value and display column, so the selected value is the
        ' step itself, not a separate ID.
        Danh_muc(cmbBac_luong_qua_trinh, "hrBacLuong", "Bac_luong", "Bac_luong")

        'load danh mục lương cơ bản
        Dim objDM_BLL As New DanhMuc_BLL
        Dim dtLuong As DataTable = objDM_BLL.DanhMuc_Load("hrLuongCoBan")
        ' The filter applies only to the default view, so the table still holds every row,
        ' including inactive ones.
        dtLuong.DefaultView.RowFilter = "Active=1"
        ' If no row is active, the base-salary box keeps whatever text it already had.
        If dtLuong.DefaultView.Count > 0 Then
            ' When several rows are active, only the first in view order is shown. "###,###"
            ' groups digits with the current culture's separator and drops decimals by rounding:
            ' 1490000.6 becomes "1,490,001" under a comma-grouping culture. A zero salary formats
            ' as an empty string, because the pattern has no '0' placeholder.
            txtLuong_co_ban.Text = Format(dtLuong.DefaultView.Item(0).Item("Luong_co_ban"), "###,###")
        End If
    End Sub

#End Region

End Class
