' Defines the column layout of a DataGridView that lists people with their salary details, dates,
' notes and yearly ratings, next to a tick-box column for choosing rows. FormatGridView is the
' single entry point. It first hands the grid to SetUpDataGridView. It then clears any existing
' columns and adds the new ones one at a time, so the order of the Add calls is the left-to-right
' order on screen. Each column binds to a data-source field whose name equals the column's Name.
' Only the tick-box column can be edited. Three rating headers are built from the clock when the
' method runs.
Partial Public Class frmQuanlyXetLenLuong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs a non-null grid. It can be called more than once on the same grid, because the columns
    ''' are cleared before they are rebuilt and so never pile up. Call it before binding data. Any
    ''' code that reads cells by column name depends on the Name strings set here, and each Name is
    ''' the same string as its DataPropertyName.
    ''' </summary>
    Sub FormatGridView(ByVal grdView As DataGridView)
        SetUpDataGridView(grdView)
        ' The clear comes after SetUpDataGridView. Whatever columns the grid holds at this point,
        ' from an earlier call or anything else, are removed, and only the columns below remain.
        grdView.Columns.Clear()
        ' This is the only column that does not set ReadOnly to True, so it is the one cell a user
        ' can change in each row. Its checked state is bound to the source's Chon field, so ticks
        ' go back to that field rather than being kept only in the grid.
        Dim Chon As New DataGridViewCheckBoxColumn
        With Chon
            .Name = "Chon"
            .DataPropertyName = "Chon"
            .HeaderText = "Chọn"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 45
        End With
        grdView.Columns.Add(Chon)


        ' Every text column from here on uses the same pattern: Name and DataPropertyName are the
        ' same field name, content is centred, the width is fixed in pixels, and the cell is
        ' read-only. The values can only change through the data source.
        Dim Ma_can_bo As New DataGridViewTextBoxColumn
        With Ma_can_bo
            .Name = "Ma_can_bo"
            .DataPropertyName = "Ma_can_bo"
            .HeaderText = "Mã cán bộ"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ma_can_bo)

        Dim Ho_ten As New DataGridViewTextBoxColumn
        With Ho_ten
            .Name = "Ho_ten"
            .DataPropertyName = "Ho_ten"
            .HeaderText = "Họ tên"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ho_ten)

        ' No Format is set on this or any other column. Dates, percentages and amounts appear
        ' however the grid's default formatting renders the bound value's type.
        Dim Ngay_sinh As New DataGridViewTextBoxColumn
        With Ngay_sinh
            .Name = "Ngay_sinh"
            .DataPropertyName = "Ngay_sinh"
            .HeaderText = "Ngày sinh"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 120
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ngay_sinh)


        Dim Gioi_tinh As New DataGridViewTextBoxColumn
        With Gioi_tinh
            .Name = "Gioi_tinh"
            .DataPropertyName = "Gioi_tinh"
            .HeaderText = "Giới tính"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 80
            .ReadOnly = True
        End With
        grdView.Columns.Add(Gioi_tinh)

        Dim Ten_phong_ban As New DataGridViewTextBoxColumn
        With Ten_phong_ban
            .Name = "Ten_phong_ban"
            .DataPropertyName = "Ten_phong_ban"
            .HeaderText = "Phòng ban"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ten_phong_ban)

        Dim Ten_ngach_luong As New DataGridViewTextBoxColumn
        With Ten_ngach_luong
            .Name = "Ten_ngach_luong"
            .DataPropertyName = "Ten_ngach_luong"
            .HeaderText = "Ngạch"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 80
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ten_ngach_luong)


        Dim Bac_luong As New DataGridViewTextBoxColumn
        With Bac_luong
            .Name = "Bac_luong"
            .DataPropertyName = "Bac_luong"
            .HeaderText = "Bậc"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 80
            .ReadOnly = True
        End With
        grdView.Columns.Add(Bac_luong)

        ' Percentages are shown as raw values. Nothing here scales the value or adds a percent
        ' sign, so a source value of 100 displays as 100.
        Dim Phan_tram_huong_luong As New DataGridViewTextBoxColumn
        With Phan_tram_huong_luong
            .Name = "Phan_tram_huong_luong"
            .DataPropertyName = "Phan_tram_huong_luong"
            .HeaderText = "% hưởng"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 80
            .ReadOnly = True
        End With
        grdView.Columns.Add(Phan_tram_huong_luong)

        Dim Phan_tram_vuot_khung_moi As New DataGridViewTextBoxColumn
        With Phan_tram_vuot_khung_moi
            .Name = "Phan_tram_vuot_khung_moi"
            .DataPropertyName = "Phan_tram_vuot_khung_moi"
            .HeaderText = "% vượt khung"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 80
            .ReadOnly = True
        End With
        grdView.Columns.Add(Phan_tram_vuot_khung_moi)

        Dim So_tien_luong As New DataGridViewTextBoxColumn
        With So_tien_luong
            .Name = "So_tien_luong"
            .DataPropertyName = "So_tien_luong"
            .HeaderText = "Số tiền"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = True
        End With
        grdView.Columns.Add(So_tien_luong)

        ' The column's Name and field are Ngay_xet_luong_lan_sau, while its header describes a
        ' different label. Code that finds this column must use the Name, not the header text.
        Dim Ngay_xet_luong_lan_sau As New DataGridViewTextBoxColumn
        With Ngay_xet_luong_lan_sau
            .Name = "Ngay_xet_luong_lan_sau"
            .DataPropertyName = "Ngay_xet_luong_lan_sau"
            .HeaderText = "Ngày kết thúc lương hiện tại"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ngay_xet_luong_lan_sau)

        Dim Ngay_huong_luong_moi As New DataGridViewTextBoxColumn
        With Ngay_huong_luong_moi
            .Name = "Ngay_huong_luong_moi"
            .DataPropertyName = "Ngay_huong_luong_moi"
            .HeaderText = "Ngày hưởng lương mới"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ngay_huong_luong_moi)


        ' Likewise, this column is found by the Name Ngay_xet_luong_moi, whatever its header text
        ' says.
        Dim Ngay_xet_luong_moi As New DataGridViewTextBoxColumn
        With Ngay_xet_luong_moi
            .Name = "Ngay_xet_luong_moi"
            .DataPropertyName = "Ngay_xet_luong_moi"
            .HeaderText = "Ngày xét lần sau"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ngay_xet_luong_moi)

        Dim Ghi_chu_luong_hien_tai As New DataGridViewTextBoxColumn
        With Ghi_chu_luong_hien_tai
            .Name = "Ghi_chu_luong_hien_tai"
            .DataPropertyName = "Ghi_chu_luong_hien_tai"
            .HeaderText = "Ghi chú lương"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 120
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ghi_chu_luong_hien_tai)

        Dim Ghi_chu_gian_doan As New DataGridViewTextBoxColumn
        With Ghi_chu_gian_doan
            .Name = "Ghi_chu_gian_doan"
            .DataPropertyName = "Ghi_chu_gian_doan"
            .HeaderText = "Ghi chú gián đoạn"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 120
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ghi_chu_gian_doan)

        ' The remaining text columns all follow the same read-only binding pattern. They differ
        ' only in width and header.
        Dim Ky_luat As New DataGridViewTextBoxColumn
        With Ky_luat
            .Name = "Ky_luat"
            .DataPropertyName = "Ky_luat"
            .HeaderText = "Kỹ luật"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = True
        End With
        grdView.Columns.Add(Ky_luat)

        Dim Khen_thuong As New DataGridViewTextBoxColumn
        With Khen_thuong
            .Name = "Khen_thuong"
            .DataPropertyName = "Khen_thuong"
            .HeaderText = "Khen thưởng"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = True
        End With
        grdView.Columns.Add(Khen_thuong)


        ' Only the header text depends on the year. Year(Now) is read while this method runs, so
        ' if the current year is N the header shows N-3. The bound field name stays fixed, so the
        ' column shows whatever value the source holds in Danh_gia_nam3. If the grid stays open
        ' into a new year, the header keeps its old value until FormatGridView runs again.
        Dim Danh_gia_nam3 As New DataGridViewTextBoxColumn
        With Danh_gia_nam3
            .Name = "Danh_gia_nam3"
            .DataPropertyName = "Danh_gia_nam3"
            .HeaderText = "Đánh giá năm " & (Year(Now) - 3).ToString
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = True
        End With
        grdView.Columns.Add(Danh_gia_nam3)

        ' Using the same rule, this header shows N-2 for current year N.
        Dim Danh_gia_nam2 As New DataGridViewTextBoxColumn
        With Danh_gia_nam2
            .Name = "Danh_gia_nam2"
            .DataPropertyName = "Danh_gia_nam2"
            .HeaderText = "Đánh giá năm " & (Year(Now) - 2).ToString
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = True
        End With
        grdView.Columns.Add(Danh_gia_nam2)

        ' This header shows N-1. Because the columns are added in the order 3, 2, 1, the oldest
        ' year appears on the left and the most recent past year is the last column.
        Dim Danh_gia_nam1 As New DataGridViewTextBoxColumn
        With Danh_gia_nam1
            .Name = "Danh_gia_nam1"
            .DataPropertyName = "Danh_gia_nam1"
            .HeaderText = "Đánh giá năm " & (Year(Now) - 1).ToString
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
            .ReadOnly = True
        End With
        grdView.Columns.Add(Danh_gia_nam1)

    End Sub

End Class
