Imports GarviLin.Entity.Entities
Imports GarviLin.BLL.Business

Public Class frmToChucThiListTrungSinhVien
    ''' <summary>
    ''' Input table that must be assigned before Load runs. If it is Nothing, reading Rows throws,
    ''' the Catch shows the message, and the column layout is never applied. The grid is bound
    ''' through its DefaultView, so edits made in the grid's editable columns are written into this
    ''' table's rows.
    ''' </summary>
    Public dtSVTrung As DataTable

    Private Sub frmToChucThiList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only the Delete key is forwarded, and the whole form is passed to HandleCombo_Delkey.
        ' Other keys fall through untouched.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmToChucThiList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(grdViewDanhSachSV)

            ' With zero rows the grid stays unbound, but the formatting call below still runs, so
            ' an empty grid with the full column set is shown.
            If dtSVTrung.Rows.Count > 0 Then
                ' Sorts ascending by Ten_lop, then by Ma_sv within each class. Ten_lop is not one
                ' of the columns added later, so the ordering key is not visible in the grid.
                dtSVTrung.DefaultView.Sort = "Ten_lop,Ma_sv"

                grdViewDanhSachSV.DataSource = dtSVTrung.DefaultView
            End If

            ' Must run after binding, because it clears every column, including any the grid
            ' generated from the data source. It then adds bound columns that pick their values by
            ' DataPropertyName, so the table must contain those column names.
            FormatGridview_ToChucThi_List(grdViewDanhSachSV)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmToChucThiList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim aRenderArea As Rectangle
        Dim aGradientBrush As Drawing2D.LinearGradientBrush

        aRenderArea = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees makes the gradient run vertically over the whole client size,
        ' from gBgColor1 at the top to gBgColor2 at the bottom.
        aGradientBrush = New Drawing2D.LinearGradientBrush(aRenderArea, _
                gBgColor1, gBgColor2, 90)

        e.Graphics.FillRectangle(aGradientBrush, 0, 0, Me.Width, Me.Height)
        ' The brush holds a GDI+ resource and is created on every paint, so it is released here
        ' rather than left for the garbage collector.
        aGradientBrush.Dispose()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        ' The cursor is reset after the Try block, so it returns to the default both after a
        ' successful export and after a caught failure.
        Cursor = Cursors.WaitCursor

        Try
            Dim objExportToExcel As GarviLin.UniLibrary.ExportToExcel = New GarviLin.UniLibrary.ExportToExcel
            Dim Path As String = ""
            ' Exports whatever the grid currently shows, in its current sort order and column
            ' layout, rather than reading dtSVTrung directly.
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewDanhSachSV, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds every column explicitly, then swaps them into the grid in one step, so display order
    ''' is the order of the Add calls at the end. The shift lookup table is fetched from DanhMuc_BLL
    ''' on every call and feeds the Ca_thi combo column.
    ''' </summary>
    Private Sub FormatGridview_ToChucThi_List(ByVal grdView As DataGridView)
        Dim dtCaHoc As New DataTable
        Dim dtThi As New DataTable
        Dim objDanhMuc As New DanhMuc_BLL
        dtCaHoc = objDanhMuc.DanhMuc_CaHoc_Load

        With grdView
            ' The grid as a whole is made editable so that individual columns can opt in. Each
            ' column below sets its own ReadOnly, and only the scheduling fields and Ghi_chu
            ' accept input.
            .ReadOnly = False
            Dim col_masv As New DataGridViewTextBoxColumn
            With col_masv
                .HeaderText = "Mã SV"
                .DataPropertyName = "Ma_sv"
                .Visible = True
                .ReadOnly = True
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                ' Ma_sv, Ho_ten and Ten_he are the first three columns added and are frozen. They
                ' stay fixed on the left while the user scrolls horizontally through the wider
                ' scheduling columns.
                .Frozen = True
            End With

            Dim col_hoten As New DataGridViewTextBoxColumn
            With col_hoten
                .HeaderText = "Họ tên"
                .DataPropertyName = "Ho_ten"
                .Visible = True
                .ReadOnly = True
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                .Frozen = True
            End With

            Dim col_he As New DataGridViewTextBoxColumn
            With col_he
                .HeaderText = "Hệ"
                .DataPropertyName = "Ten_he"
                .Visible = True
                .ReadOnly = True
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                .Frozen = True
            End With

            Dim col_khoa As New DataGridViewTextBoxColumn
            With col_khoa
                .HeaderText = "Khoa"
                .DataPropertyName = "Ten_khoa"
                .Visible = True
                .ReadOnly = True
                .Width = 111
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_khoaHoc As New DataGridViewTextBoxColumn
            With col_khoaHoc
                .HeaderText = "Khóa học"
                .DataPropertyName = "Khoa_hoc"
                .Visible = True
                .ReadOnly = True
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_kyHieu As New DataGridViewTextBoxColumn
            With col_kyHieu
                .HeaderText = "Ký hiệu"
                .DataPropertyName = "Ky_hieu"
                .Visible = True
                .ReadOnly = True
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_tenMon As New DataGridViewTextBoxColumn
            With col_tenMon
                .HeaderText = "Tên môn"
                .DataPropertyName = "Ten_mon"
                .Visible = True
                .ReadOnly = True
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With
            Dim col_tenMonTrung As New DataGridViewTextBoxColumn
            With col_tenMonTrung
                .HeaderText = "Tên môn trùng lịch"
                .DataPropertyName = "Ten_mon_trung"
                .Visible = True
                .ReadOnly = True
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_dotThi As New DataGridViewTextBoxColumn
            With col_dotThi
                .HeaderText = "Đợt thi"
                .DataPropertyName = "Dot_thi"
                .Visible = True
                ' Editable. The value typed here is stored back into the Dot_thi field of the
                ' bound row.
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_lanThi As New DataGridViewTextBoxColumn
            With col_lanThi
                .HeaderText = "Lần thi"
                .DataPropertyName = "Lan_thi"
                .Visible = True
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_ngayThi As New DataGridViewTextBoxColumn
            With col_ngayThi
                .HeaderText = "Ngày thi"
                .DataPropertyName = "Ngay_thi"
                .Visible = True
                .ReadOnly = False
                .Width = 80
                ' The format only applies when the Ngay_thi value is a DateTime, giving two-digit
                ' day, two-digit month and four-digit year. A string value in that field is shown
                ' as stored.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            ' Combo column whose cell value is the Ca_thi field of the row. The dropdown lists
            ' shifts from dtCaHoc, showing Ten_ca while storing Ca. A Ca_thi value not present in
            ' dtCaHoc's Ca column makes the DataGridView raise its DataError event for that cell.
            Dim ComboCaThi As New DataGridViewComboBoxColumn
            With ComboCaThi
                ' Unlike the text columns, this one gets a Name, so it can be looked up as
                ' Columns("Ca_thi").
                .Name = "Ca_thi"
                .DataPropertyName = "Ca_thi"
                .HeaderText = "Ca thi"
                .Width = 60
                .ReadOnly = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                ' A DBNull Ca_thi is shown as an empty cell instead of failing to match any shift.
                .DefaultCellStyle.NullValue = ""
                ' At most five shifts are visible in the open dropdown before it scrolls.
                .MaxDropDownItems = 5
                .FlatStyle = FlatStyle.Flat
                .DropDownWidth = 100
                .DataSource = dtCaHoc
                .ValueMember = "Ca"
                .DisplayMember = "Ten_ca"
            End With

            Dim col_gioThi As New DataGridViewTextBoxColumn
            With col_gioThi
                .HeaderText = "Giờ thi"
                .DataPropertyName = "Gio_thi"
                .Visible = True
                .ReadOnly = False
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_batDau As New DataGridViewTextBoxColumn
            With col_batDau
                .HeaderText = "Từ tiết"
                ' Tu_tiet and the following Den_tiet are plain text columns, so nothing here
                ' checks that the start period is not after the end period.
                .DataPropertyName = "Tu_tiet"
                .Visible = True
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_ketThuc As New DataGridViewTextBoxColumn
            With col_ketThuc
                .HeaderText = "Đến tiết"
                .DataPropertyName = "Den_tiet"
                .Visible = True
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_soSV As New DataGridViewTextBoxColumn
            With col_soSV
                .HeaderText = "Số SV"
                .DataPropertyName = "So_sv"
                .Visible = True
                ' So_sv is display-only, and no code in this form recomputes it when scheduling
                ' fields are edited.
                .ReadOnly = True
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_phongThi As New DataGridViewTextBoxColumn
            With col_phongThi
                .HeaderText = "Phòng thi"
                .DataPropertyName = "Ten_phong"
                .Visible = True
                .ReadOnly = True
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_giamthi1 As New DataGridViewTextBoxColumn
            With col_giamthi1
                .HeaderText = "Giám thị 1"
                .DataPropertyName = "Ten_giam_thi1"
                .Visible = True
                .ReadOnly = True
                .Width = 110
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_giamthi2 As New DataGridViewTextBoxColumn
            With col_giamthi2
                .HeaderText = "Giám thị 2"
                .DataPropertyName = "Ten_giam_thi2"
                .Visible = True
                .ReadOnly = True
                .Width = 110
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_giamthi3 As New DataGridViewTextBoxColumn
            With col_giamthi3
                .HeaderText = "Giám thị 3"
                .DataPropertyName = "Ten_giam_thi3"
                .Visible = True
                .ReadOnly = True
                .Width = 110
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            Dim col_ghichu As New DataGridViewTextBoxColumn
            With col_ghichu
                .HeaderText = "Ghi chú"
                .DataPropertyName = "Ghi_chu"
                .Visible = True
                .ReadOnly = False
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With

            grdView.Columns.Clear()
            With grdView.Columns
                ' The three frozen columns must stay first in this sequence, because freezing a
                ' column also freezes everything to its left.
                .Add(col_masv)
                .Add(col_hoten)
                .Add(col_he)
                .Add(col_khoa)
                .Add(col_khoaHoc)
                .Add(col_kyHieu)
                .Add(col_tenMon)
                .Add(col_tenMonTrung)
                .Add(col_dotThi)
                .Add(col_lanThi)
                .Add(col_ngayThi)
                .Add(ComboCaThi)
                .Add(col_gioThi)
                .Add(col_batDau)
                .Add(col_ketThuc)
                .Add(col_soSV)
                .Add(col_phongThi)
                .Add(col_giamthi1)
                .Add(col_giamthi2)
                .Add(col_giamthi3)
                .Add(col_ghichu)
            End With
        End With
    End Sub

End Class
