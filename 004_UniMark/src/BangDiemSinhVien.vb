' Shows one student's grade sheet in a grid. LoadBangDiem builds a grade object from Id_he, ID_sv
' and ID_dt, asks it for a semester, year or whole-course table, and copies its summary figures
' into labels. It then narrows the rows with a filter string and binds the view to grdViewDiem.
' FormatDataView rebuilds the grid's columns from the clsDiemCore instance that LoadBangDiem has
' just replaced, because the set of score columns depends on its QuyChe. The form's Load handler
' only prepares the grid, so the caller must invoke LoadBangDiem after that to fill it.
Imports GarviLin.MarkCore

Public Class BangDiemSinhVien
    ''' <summary>
    ''' Starts as a parameterless instance and is replaced on every LoadBangDiem call.
    ''' FormatDataView reads QuyChe from whichever instance is current, so it must run only after
    ''' that replacement.
    ''' </summary>
    Private clsDiemCore As Business.DiemSinhVien = New Business.DiemSinhVien

    ''' <summary>
    ''' Only prepares grdViewDiem through SetUpDataGridView. No rows or columns for grades are
    ''' created here.
    ''' </summary>
    Private Sub frmBangDiem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetUpDataGridView(grdViewDiem)
    End Sub
    ''' <summary>
    ''' Loai_bang_diem selects the table: 0 is per semester and uses Hoc_ky and Nam_hoc, 1 is per
    ''' year and uses Nam_hoc only, and 2 and 3 both load the whole-course table. Hien_thi_hoc_phan
    ''' 1, 2 or 3 adds a row filter, and any other value adds none. Errors are shown through
    ''' Thongbao and not rethrown; if one occurs before the binding step, the grid keeps whatever it
    ''' showed before.
    ''' </summary>
    Public Sub LoadBangDiem(ByVal ID_sv As Integer, ByVal ID_dt As Integer, ByVal Id_he As Integer, ByVal Loai_bang_diem As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Hien_thi_hoc_phan As Integer)
        Try
            ' This view is replaced only when Loai_bang_diem is 0 to 3. Any other value leaves
            ' this fresh view, which has no table behind it, and that view is what gets filtered
            ' and bound.
            Dim dtView As New DataView
            ' A new object is built on every call, so nothing from an earlier student or table
            ' carries over into the summary or the columns.
            clsDiemCore = New GarviLin.MarkCore.Business.DiemSinhVien(Id_he, ID_sv, ID_dt)
            If (Loai_bang_diem = 0) Then
                dtView = clsDiemCore.Load_BangDiemHocKy(Hoc_ky, Nam_hoc)
            ElseIf (Loai_bang_diem = 1) Then
                dtView = clsDiemCore.Load_BangDiemNamHoc(Nam_hoc)
            ElseIf (Loai_bang_diem = 2) Then
                dtView = clsDiemCore.Load_BangDiemToanKhoa()
            ElseIf (Loai_bang_diem = 3) Then
                dtView = clsDiemCore.Load_BangDiemToanKhoa()
            End If
            ' The summary labels are filled from DiemTongKet on the freshly built object, read
            ' only after the chosen Load_ method has run.
            Me.lblTBCHT4.Text = clsDiemCore.DiemTongKet.TBCHT4
            Me.lblTBCHT10.Text = clsDiemCore.DiemTongKet.TBCHT10
            Me.lblTBC_tich_luy.Text = clsDiemCore.DiemTongKet.TBCHT4_tich_luy
            Me.lblXep_loai_hoc_tap10.Text = clsDiemCore.DiemTongKet.Xep_loai10
            Me.lblXep_loai_hoc_tap4.Text = clsDiemCore.DiemTongKet.Xep_loai4
            Me.lblSo_mon_hoc_lai.Text = clsDiemCore.DiemTongKet.Tong_so_mon_hoc_lai
            Me.lblSo_mon_thi_lai.Text = clsDiemCore.DiemTongKet.Tong_so_mon_thi_lai
            Me.lblSo_tin_chi_tich_luy.Text = clsDiemCore.DiemTongKet.Tong_so_hoc_trinh_tich_luy
            Me.lblXep_hang_hoc_luc.Text = clsDiemCore.DiemTongKet.Xep_hang
            ' For these two Don_vi_su_dung values, any filter the view already carries is
            ' replaced, not extended. The new filter hides rows where Khong_tinh_TBCHT is set or
            ' Ghi_chu_hp is 'HU'.
            If (clsDiemCore.Don_vi_su_dung = "DHSPHN2" Or clsDiemCore.Don_vi_su_dung = "CDXDHCM") Then
                dtView.RowFilter = "Khong_tinh_TBCHT=0 AND Ghi_chu_hp<>'HU'"
            End If
            ' Each option appends to an existing filter with AND, or starts one if the filter is
            ' empty. Example: a matching Don_vi_su_dung with option 1 gives "Khong_tinh_TBCHT=0
            ' AND Ghi_chu_hp<>'HU' AND Tich_luy=1", while a non-matching one with an unfiltered
            ' view gives just "Tich_luy=1".
            If (Hien_thi_hoc_phan = 1) Then
                'Hien thi cac hoc phan tich luy
                If (dtView.RowFilter <> "") Then dtView.RowFilter += " AND Tich_luy=1" Else dtView.RowFilter = "Tich_luy=1"
            ElseIf (Hien_thi_hoc_phan = 2) Then
                'Hien thi cac hoc phan chua tich luy
                If (dtView.RowFilter <> "") Then dtView.RowFilter += " AND Tich_luy=0" Else dtView.RowFilter = "Tich_luy=0"
            ElseIf (Hien_thi_hoc_phan = 3) Then
                ' Option 3 keeps every row whose Ghi_chu_hp is not 'R', regardless of Tich_luy.
                If (dtView.RowFilter <> "") Then dtView.RowFilter += " AND Ghi_chu_hp<>'R'" Else dtView.RowFilter = "Ghi_chu_hp<>'R'"
            End If

            ' The view is bound before FormatDataView runs, and the columns added there pick up
            ' their values through DataPropertyName. The filter is already in place, so the grid
            ' shows only the surviving rows.
            Me.grdViewDiem.DataSource = dtView
            Call FormatDataView()
        Catch ex As Exception
            ' Any failure in loading, filtering or binding ends up here as a message box, and the
            ' method returns normally.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds every grid column by hand. Each column is read-only and not sortable by header
    ''' click, though the user may drag columns into a new order. NullValue is set to an empty
    ''' string so DBNull cells show blank.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            Me.grdViewDiem.AllowUserToOrderColumns = True
            ' Clearing first matters because this runs on every load. Without it, each call would
            ' append another full set of columns.
            Me.grdViewDiem.Columns.Clear()
            Me.grdViewDiem.ColumnHeadersHeight = 60

            ' Each column's DataPropertyName must match a column name in the loaded table, or its
            ' cells stay empty.
            Dim colKy_hieu As New DataGridViewTextBoxColumn
            With colKy_hieu
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = My.Resources.Ky_hieu
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colKy_hieu)

            Dim colTen_mon As New DataGridViewTextBoxColumn
            With colTen_mon
                .Name = "Ten_mon"
                .DataPropertyName = "Ten_mon"
                .HeaderText = My.Resources.Ten_mon
                .Width = 400
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colTen_mon)

            Dim colSo_tin_chi As New DataGridViewTextBoxColumn
            With colSo_tin_chi
                .Name = "So_tin_chi"
                .DataPropertyName = "So_tin_chi"
                .HeaderText = My.Resources.So_tin_chi
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colSo_tin_chi)

            Dim colHoc_ky As New DataGridViewTextBoxColumn
            With colHoc_ky
                .Name = "Hoc_ky"
                .DataPropertyName = "Hoc_ky"
                .HeaderText = My.Resources.Hoc_ky
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colHoc_ky)

            Dim colNam_hoc As New DataGridViewTextBoxColumn
            With colNam_hoc
                .Name = "Nam_hoc"
                .DataPropertyName = "Nam_hoc"
                .HeaderText = My.Resources.Nam_hoc
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colNam_hoc)

            Dim colTBCMH_lan1 As New DataGridViewTextBoxColumn
            With colTBCMH_lan1
                .Name = "TBCMH_lan1"
                .DataPropertyName = "TBCMH_lan1"
                .HeaderText = My.Resources.TBCMH_lan1
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colTBCMH_lan1)

            ' The four lan1/max point and letter columns appear only under these three QuyChe
            ' values. Under any other value, the grid goes from TBCMH_lan1 straight to TBCMH_max.
            If (clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                Dim colDiem_so_lan1 As New DataGridViewTextBoxColumn
                With colDiem_so_lan1
                    .Name = "Diem_so_lan1"
                    .DataPropertyName = "Diem_so_lan1"
                    .HeaderText = My.Resources.Diem_so_lan1
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                Me.grdViewDiem.Columns.Add(colDiem_so_lan1)

                Dim colDiem_chu_lan1 As New DataGridViewTextBoxColumn
                With colDiem_chu_lan1
                    .Name = "Diem_chu_lan1"
                    .DataPropertyName = "Diem_chu_lan1"
                    .HeaderText = My.Resources.Diem_chu_lan1
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                Me.grdViewDiem.Columns.Add(colDiem_chu_lan1)

                Dim colDiem_so_max As New DataGridViewTextBoxColumn
                With colDiem_so_max
                    .Name = "Diem_so_max"
                    .DataPropertyName = "Diem_so_max"
                    .HeaderText = My.Resources.Diem_so_max
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                Me.grdViewDiem.Columns.Add(colDiem_so_max)

                Dim colDiem_chu_max As New DataGridViewTextBoxColumn
                With colDiem_chu_max
                    .Name = "Diem_chu_max"
                    .DataPropertyName = "Diem_chu_max"
                    .HeaderText = My.Resources.Diem_chu_max
                    .Width = 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                Me.grdViewDiem.Columns.Add(colDiem_chu_max)
            End If

            ' TBCMH_max and the columns after it are added for every QuyChe, so their position
            ' shifts depending on whether the four columns above were added.
            Dim colTBCMH_max As New DataGridViewTextBoxColumn
            With colTBCMH_max
                .Name = "TBCMH_max"
                .DataPropertyName = "TBCMH_max"
                .HeaderText = My.Resources.TBCMH_max
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colTBCMH_max)

            Dim colSo_lan_thi As New DataGridViewTextBoxColumn
            With colSo_lan_thi
                .Name = "So_lan_thi"
                .DataPropertyName = "So_lan_thi"
                .HeaderText = My.Resources.So_lan_thi
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colSo_lan_thi)

            ' This is a checkbox column, so the Khong_tinh_TBCHT flag shows as ticked or unticked
            ' rather than as text. It is read-only like the rest.
            Dim colKhong_tinh_TBCHT As New DataGridViewCheckBoxColumn
            With colKhong_tinh_TBCHT
                .Name = "Khong_tinh_TBCHT"
                .DataPropertyName = "Khong_tinh_TBCHT"
                .HeaderText = My.Resources.Khong_tinh_TBCHT
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(colKhong_tinh_TBCHT)

        Catch ex As Exception
            ' If a column fails to build, the grid keeps only the columns added before the
            ' failure, and the error is shown as a message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
