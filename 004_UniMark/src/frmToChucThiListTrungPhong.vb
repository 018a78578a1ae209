' Shows a caller-supplied table of exam-schedule rows in a grid sorted by date, room ID and
' subject ID, and exports that grid to Excel. The caller fills the public dtPhongTrung before the
' form loads. Load then builds every grid column in code and binds the table's DefaultView, so the
' layout is in place before any data arrives. The shift column's drop-down items come from the
' catalogue business layer. Errors in loading or export are shown through Thongbao instead of
' being raised.
Imports GarviLin.BLL.Business
Imports GarviLin.Catalogue
Imports GarviLin.UniLibrary
Public Class frmToChucThiListTrungPhong
    ''' <summary>
    ''' The caller must assign this before the form loads, because Load reads it with no null check;
    ''' an unassigned table throws there, and the Catch turns that into a message. The table needs
    ''' Ngay_thi, ID_phong and ID_mon columns for the sort, even though the grid displays neither
    ''' ID.
    ''' </summary>
    Public dtPhongTrung As DataTable
    Private Sub frmToChucThiList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only the Delete key is handled, and the form itself is passed to HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmToChucThiList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(grdViewDanhSachPhongThi)
            ' The columns built here replace the designer's columns; they are built before the
            ' grid is bound, as clearing the columns of a bound grid fails under Mono.
            FormatGridview_ToChucThi_List(grdViewDanhSachPhongThi)
            ' An empty table is never bound or sorted, so the grid shows only its headers.
            If dtPhongTrung.Rows.Count > 0 Then
                ' The sort is ascending on date, then room ID, then subject ID, so rows sharing a
                ' date and a room sit next to each other. For example, two rows on the same day in
                ' room 3 land together, ordered by their subject IDs. Naming a column the table
                ' lacks makes this line throw.
                dtPhongTrung.DefaultView.Sort = "Ngay_thi,ID_phong,ID_mon"
                ' Binding the DefaultView instead of the table keeps the sort order. Edits made in
                ' the grid go straight into the rows of dtPhongTrung.
                grdViewDanhSachPhongThi.DataSource = dtPhongTrung.DefaultView
            End If
        Catch ex As Exception
            ' Failures from the column setup, the catalogue load, the sort or the binding all
            ' arrive here as a single message, and the form stays open.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmToChucThiList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The gradient is recomputed from the current size on every paint, so it spans the whole
        ' form after a resize.
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the blend vertically, from gBgColor1 at the top to gBgColor2
        ' at the bottom. Using disposes the brush after each paint.
        Using b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rec, _
            gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        ' The cursor is reset only after the Try/Catch, so it stays a wait cursor while an error
        ' message is open.
        Cursor = Cursors.WaitCursor
        Try
            Dim c1toexcel As New GarviLin.UniLibrary.ExportToExcel
            Dim arrData As ArrayList = Nothing
            ' The grid itself is exported, not dtPhongTrung, so the export follows the grid's
            ' current sort and column setup. arrData is passed as Nothing.
            c1toexcel.ExportFromDataGridViewToExcel(grdViewDanhSachPhongThi, arrData, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub FormatGridview_ToChucThi_List(ByVal grdView As DataGridView)
        ' The shift catalogue is loaded on each call, and the resulting table becomes the item
        ' list of the Ca thi combo column.
        Dim tblCaHoc As New DataTable
        Dim objDM_BLL As New DanhMuc_BLL
        tblCaHoc = objDM_BLL.DanhMuc_CaHoc_Load
        With grdView
            ' The grid as a whole accepts edits, but each column sets its own ReadOnly. Only
            ' round, attempt, date, shift, time, start and end period, and note columns are
            ' editable, plus the hidden check column.
            .ReadOnly = False
            'Tạo cột He
            Dim colHe As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colHe
                .HeaderText = "Hệ"
                .DataPropertyName = "Ten_he"
                .Visible = True
                .ReadOnly = True
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                ' The first seven columns added, from this one through Dot_thi, are Frozen, so
                ' they stay in view when the user scrolls sideways.
                .Frozen = True
            End With
            'Khoa
            Dim colDV As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colDV
                .HeaderText = "Khoa"
                .DataPropertyName = "Ten_khoa"
                .Visible = True
                .ReadOnly = True
                .Width = 111
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                .Frozen = True
            End With
            'Khoa hoc
            Dim colKhoaHoc As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colKhoaHoc
                .HeaderText = "Khóa học"
                .DataPropertyName = "Khoa_hoc"
                .Visible = True
                .ReadOnly = True
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                .Frozen = True
            End With

            'Chọn
            Dim colChk As New DataGridViewCheckBoxColumn
            With colChk
                .HeaderText = "Chọn"
                .DataPropertyName = "Chon"
                ' This check column is bound to Chon but hidden, and it stays inside the frozen
                ' block so that block remains contiguous.
                .Visible = False
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                .Frozen = True
            End With

            Dim colKyHieu As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colKyHieu
                .HeaderText = "Ký hiệu"
                .DataPropertyName = "Ky_hieu"
                .Visible = True
                .ReadOnly = True
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                .Frozen = True
            End With
            'ten mon
            Dim colTenMon As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colTenMon
                .HeaderText = "Tên môn"
                .DataPropertyName = "Ten_mon"
                .Visible = True
                .ReadOnly = True
                .Width = 180
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                .Frozen = True
            End With
            ' Dot thi
            Dim colDotthi As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colDotthi
                .HeaderText = "Đợt thi"
                .DataPropertyName = "Dot_thi"
                .Visible = True
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                .Frozen = True
            End With
            'Lan thi
            Dim collanthi As New System.Windows.Forms.DataGridViewTextBoxColumn
            With collanthi
                .HeaderText = "Lần thi"
                .DataPropertyName = "Lan_thi"
                .Visible = True
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With
            'Ngay thi
            Dim colNgaythi As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colNgaythi
                .HeaderText = "Ngày thi"
                .DataPropertyName = "Ngay_thi"
                .Visible = True
                .ReadOnly = False
                .Width = 80
                ' This format applies only when the bound value is a DateTime, giving two-digit
                ' day and month and a four-digit year. Values stored as strings show exactly as
                ' stored.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            End With
            'cot ca thi
            Dim colcaThi As New DataGridViewComboBoxColumn
            With colcaThi
                ' Only this column gets a Name, so code can reach it as Columns("Ca_thi"); every
                ' other column can be reached only by index.
                .Name = "Ca_thi"
                .DataPropertyName = "Ca_thi"
                .HeaderText = "Ca thi"
                .Width = 60
                .ReadOnly = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                ' A DBNull shift shows as an empty cell instead of a blank combo selection.
                .DefaultCellStyle.NullValue = ""
                .MaxDropDownItems = 5
                .FlatStyle = FlatStyle.Flat
                .DropDownWidth = 100
                ' Each row's Ca_thi value is matched against the Ca column of tblCaHoc and
                ' displayed as that row's Ten_ca. A value with no match raises the grid's
                ' DataError event.
                .DataSource = tblCaHoc
                .ValueMember = "Ca"
                .DisplayMember = "Ten_ca"
            End With
            'Gio thi
            Dim colGioThi As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colGioThi
                .HeaderText = "Giờ thi"
                .DataPropertyName = "Gio_thi"
                .Visible = True
                .ReadOnly = False
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            'Tu tiet
            Dim colTuTiet As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colTuTiet
                .HeaderText = "Từ tiết"
                .DataPropertyName = "Tu_tiet"
                .Visible = True
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            ' Den tiet
            Dim colDenTiet As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colDenTiet
                .HeaderText = "Đến tiết"
                .DataPropertyName = "Den_tiet"
                .Visible = True
                .ReadOnly = False
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            'So SV
            Dim colSoSV As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colSoSV
                .HeaderText = "Số SV"
                .DataPropertyName = "So_sv"
                .Visible = True
                .ReadOnly = True
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            'Phong thi
            Dim colPhongThi As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colPhongThi
                .HeaderText = "Phòng thi"
                .DataPropertyName = "Ten_phong"
                .Visible = True
                .ReadOnly = True
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            'Giam thi 1
            Dim colGiamThi1 As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colGiamThi1
                .HeaderText = "Giám thị 1"
                .DataPropertyName = "Ten_giam_thi1"
                .Visible = True
                .ReadOnly = True
                .Width = 110
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            'Giam thi 2
            Dim colGiamThi2 As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colGiamThi2
                .HeaderText = "Giám thị 2"
                .DataPropertyName = "Ten_giam_thi2"
                .Visible = True
                .ReadOnly = True
                .Width = 110
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            'Giam thi 3
            Dim colGiamThi3 As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colGiamThi3
                .HeaderText = "Giám thị 3"
                .DataPropertyName = "Ten_giam_thi3"
                .Visible = True
                .ReadOnly = True
                .Width = 110
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            'Ghi chu
            Dim colGhiChu As New System.Windows.Forms.DataGridViewTextBoxColumn
            With colGhiChu
                .HeaderText = "Ghi chú"
                .DataPropertyName = "Ghi_chu"
                .Visible = True
                .ReadOnly = False
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

            End With
            'Add Columns to GridView
            .Columns.Clear()
            ' The order of the Add calls sets the display order. The DataGridView requires frozen
            ' columns to come before unfrozen ones, so moving a frozen column after Lan thi can
            ' make Add throw.
            .Columns.Add(colHe)
            .Columns.Add(colDV)
            .Columns.Add(colKhoaHoc)
            .Columns.Add(colChk)
            .Columns.Add(colKyHieu)
            .Columns.Add(colTenMon)
            .Columns.Add(colDotthi)
            .Columns.Add(collanthi)
            .Columns.Add(colNgaythi)
            .Columns.Add(colcaThi)
            .Columns.Add(colGioThi)
            .Columns.Add(colTuTiet)
            .Columns.Add(colDenTiet)
            .Columns.Add(colSoSV)
            .Columns.Add(colPhongThi)
            .Columns.Add(colGiamThi1)
            .Columns.Add(colGiamThi2)
            .Columns.Add(colGiamThi3)
            .Columns.Add(colGhiChu)
        End With
    End Sub

End Class
