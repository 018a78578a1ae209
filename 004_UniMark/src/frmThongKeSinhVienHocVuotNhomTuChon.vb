' Builds a review grid of student subject rows for a chosen class, lets the user set a processing
' symbol on each row, and writes the changed rows back. Loading the form fills the he/khoa
' selector and adds a drop-down column bound to the Ghi_chu_hp field, offering the Ky_hieu values
' from DiemMonHoc.Load_DiemKyHieu_List. cmdThongKe_Click loads rows through the BLL and binds them
' as a DataView, which the filter, cancel, save and export handlers all read back from the grid's
' DataSource. Symbols entered by hand or set to "HU" by cmdHuyMonHocVuotNhom_Click leave rows in
' the Modified state, and cmdSave_Click sends only those rows to the database.
Imports GarviLin.BLL.Business
Imports GarviLin.Client
Imports GarviLin.MarkCore.Business
Imports GarviLin.Entity.EntityClasses
Imports GarviLin.UniLibrary

Public Class frmThongKeSinhVienHocVuotNhomTuChon
    'bien load list khoa
    Private Loader As Boolean = False

    Private Sub frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '1/ setup datagridview
        SetUpDataGridView(grdViewHocPhan)
        ''load list he, khoa
        Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        'them cot trang thai
        Dim objDiem As New DiemMonHoc
        Dim dtdiem As New DataTable
        dtdiem = objDiem.Load_DiemKyHieu_List()
        ' DataPropertyName matches the Ghi_chu_hp field of the statistics table, so a symbol
        ' picked here is written into that field of the bound row.
        Dim dgvStatus As New DataGridViewComboBoxColumn
        With dgvStatus
            .Name = "Ghi_chu_hp"
            .DataPropertyName = "Ghi_chu_hp"
            .HeaderText = "Xử lý điểm"
            .Width = 80
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .MaxDropDownItems = 20
            .FlatStyle = System.Windows.Forms.FlatStyle.Standard
            .DropDownWidth = 80
            .DataSource = dtdiem.DefaultView
            .ValueMember = "Ky_hieu"
            .DisplayMember = "Ky_hieu"
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        Me.grdViewHocPhan.Columns.Add(dgvStatus)
        Loader = True
    End Sub

    Private Sub frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' The gradient runs at 90 degrees from gBgColor1 to gBgColor2 over the whole form, and the
        ' brush is disposed once it has been used.
        Dim brush As Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete hands the form to HandleCombo_Delkey, and Escape closes the form.
            HandleCombo_Delkey((Me))
        End If
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    ''thay doi noi dung nhap vao thi loc
    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged
        Try
            Dim dvData As DataView = CType(Me.grdViewHocPhan.DataSource, DataView)
            ' Before any statistics have been loaded the grid has no DataSource, so there is
            ' nothing to filter.
            If dvData Is Nothing Then Exit Sub
            'Loc ma sinh vien 
            Dim strFilterMasv As String = ""
            If (txtMa_ho_ten.Text <> "") Then
                ' Single quotes are doubled so the RowFilter expression stays valid, e.g. O'Hara
                ' becomes O''Hara. Empty text leaves the filter as "", which shows all rows.
                Dim strValue As String = txtMa_ho_ten.Text.Replace("'", "''")
                strFilterMasv = "Ma_sv='" & strValue & "' Or Ho_ten Like '%" & strValue & "%'"
            End If
            dvData.RowFilter = strFilterMasv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    '' thong ke
    Private Sub cmdThongKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            ''tim kiem
            If (Me.HeKhoaKhoaLop1.ID_he > 0 And Me.HeKhoaKhoaLop1.ID_khoa > 0 And Me.HeKhoaKhoaLop1.Khoa_hoc > 0) Then
                Me.Cursor = Cursors.WaitCursor
                Dim ThongKeSinhVienThieuDiemThanhPhanVaDiemThi_BLL1 As New ThongKeSinhVienThieuDiemThanhPhanVaDiemThi_BLL
                ''set hien thi
                Dim dvData As DataView = ThongKeSinhVienThieuDiemThanhPhanVaDiemThi_BLL1.ThongKe_SinhVienHocVuotMon_NhomTuChon_Load_List(Me.HeKhoaKhoaLop1.objLop1).DefaultView
                ' AcceptChanges marks every loaded row Unchanged, so cmdSave_Click only sends rows
                ' edited after this point.
                dvData.Table.AcceptChanges()
                Me.grdViewHocPhan.DataSource = dvData
                ' Reapplies whatever is already typed in the search box to the new view.
                txtMa_ho_ten_TextChanged(Nothing, Nothing)
                Me.Cursor = Cursors.Default
                Thongbao("Đã tổng hợp xong !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn hệ, khoa và khóa học để thống kê !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' The cursor is reset here as well, because an exception skips the reset in the Try
            ' block.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'huỷ môn học
    Private Sub cmdHuyMonHocVuotNhom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHuyMonHocVuotNhom.Click
        Try
            Dim dvData As DataView = CType(Me.grdViewHocPhan.DataSource, DataView)
            For iRow As Integer = 0 To dvData.Count - 1
                ' A row is marked "HU" when its STT_mon is greater than So_mon_dang_ky. With
                ' So_mon_dang_ky = 2, the row with STT_mon = 3 is marked and the row with STT_mon
                ' = 2 is not. Only rows that pass the current filter are walked.
                If (dvData(iRow)("STT_mon") > dvData(iRow)("So_mon_dang_ky")) Then
                    dvData(iRow)("Ghi_chu_hp") = "HU"
                End If
            Next
            cmdSave_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ''set focus to label
            Me.Label1.Focus()
            Me.grdViewHocPhan.EndEdit()
            Dim dvdata As DataView = CType(Me.grdViewHocPhan.DataSource, DataView)
            Dim objDiemMonHoc As New DiemMonHoc
            Me.BindingContext(dvdata.Table).EndCurrentEdit()
            For R As Integer = 0 To dvdata.Count - 1
                ' Only Modified rows are sent, and only those visible through the current filter.
                ' Rows are not reset afterwards, so saving again resends them.
                If dvdata.Item(R).Row.RowState = DataRowState.Modified Then
                    objDiemMonHoc.Update_DiemHocPhan_XuLyNhom_TuChon(CInt(dvdata(R)("ID_sv")), CInt(dvdata(R)("ID_mon")), CInt(dvdata(R)("ID_dt")), dvdata(R)("Ghi_chu_hp").ToString(), gobjUser.UserName)
                End If
            Next
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            If (Me.grdViewHocPhan.DataSource Is Nothing) Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim x As New ExportToExcel
            ' Exports the grid as it is shown, including the symbol column, using a Times New
            ' Roman font.
            x.ExportFromDataGridViewToExcel(Me.grdViewHocPhan, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as pressing Escape.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
