' Shows the students of the classes picked in a class tree, with male and female totals, and lets
' the user open student records, add students, remove checked students, export to Excel and print
' reports. Selecting a tree node loads the list through the business layer into a DataView bound
' to the grid. Every other handler reads that same bound view back from
' grdDanhSachSinhVien.DataSource, so they depend on a node having been selected first. Sorting is
' applied by cmbOrder_SelectedIndexChanged, which the load step calls after binding. After a
' delete, or when the add form closes, the list and counts are reloaded from the database rather
' than edited in the grid.
#Region "Imports"
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports System.Data
Imports GarviLin.BLL.Business
#End Region

Public Class frmDanhSachLop

    ''' <summary>
    ''' Setting cmbOrder.SelectedIndex fires its change handler before any list is loaded, which is
    ''' why that handler checks for a missing data source.
    ''' </summary>
    Private Sub frmDanhSachLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trvLop.Load_TreeView()
        SetUpDataGridView(grdDanhSachSinhVien)
        cmbOrder.SelectedIndex = 1
        SetQuyenTruyCap(cmdRemove, cmdAdd, Nothing, cmdDelete)
        ' Hiện cột tổ với đơn vị sử dụng riêng
        If gDon_vi_su_dung = "HVYDHCTVN" Then
            grdDanhSachSinhVien.Columns("Ten_to").Visible = True
        End If

    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Dim dtv As DataView
        Dim Id_lop_list As String
        Dim sv_nam, sv_nu As Integer
        ' A list is loaded only when the tree supplies a class list and a positive ID_khoa, so
        ' clicks that give neither leave the previous grid untouched.
        If Me.trvLop.ID_lop_list IsNot Nothing And Me.trvLop.ID_khoa > 0 Then
            Id_lop_list = Me.trvLop.ID_lop_list
            Dim objDS As New DanhSachSinhVien_BLL
            dtv = objDS.Load_DanhSachSinhVien_List(Id_lop_list, False).DefaultView
            ' Lấy số sinh viên nam, nữ
            sv_nam = objDS.So_sv_nam(dtv)
            sv_nu = objDS.So_sv_nu(dtv)
            ' This class-then-code order is immediately replaced below when cmbOrder is at index 0
            ' or 1.
            dtv.Sort = "Ten_lop,Ma_sv"
            grdDanhSachSinhVien.DataSource = dtv
            Me.txtSo_sv.Text = sv_nam + sv_nu
            Me.txtNam.Text = sv_nam
            Me.txtNu.Text = sv_nu
            ' Reapplies the user's chosen sort to the newly bound view, called directly with no
            ' sender or event arguments.
            cmbOrder_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub
   
    Private Sub frmDanhSachLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90 degree angle runs the gradient from gBgColor1 to gBgColor2 down the form, and the
        ' brush is disposed after each paint.
        Dim brush As Brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim Id_lop_list As String = Me.trvLop.ID_lop_list
        Dim frmHs As New frmDanhsach_lop_add(Id_lop_list)
        ' The list is reloaded when the add form closes so new students appear, unless this form
        ' was already closed and disposed by then.
        AddHandler frmHs.FormClosed, Sub() If Not Me.IsDisposed Then trvLop_Select()
        frmHs.Show()
    End Sub

    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Try
            Dim dtv As DataView = grdDanhSachSinhVien.DataSource
            ' This checks the rows of the underlying table, not the view, before collecting IDs.
            If dtv.Table.Rows.Count = 0 Then Exit Sub
            ' Add bản ghi vào list
            Dim ArcID As New ArrayList()
            For i As Integer = 0 To dtv.Count - 1
                ArcID.Add(dtv.Item(i)("ID_sv"))
            Next
            ' If the grid has no current row, the resulting exception is caught and its message
            ' shown.
            Dim ViTri As Integer = grdDanhSachSinhVien.CurrentRow.Index
            Dim ID_lop_list As String = Me.trvLop.ID_lop_list
            Dim frmHs As New frmHoSoSinhVien(ArcID, ViTri, ID_lop_list)
            frmHs.MdiParent = My.Forms.frmMain
            frmHs.StartPosition = FormStartPosition.CenterScreen
            frmHs.Show()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' The export only runs once a list has been bound.
            If grdDanhSachSinhVien.DataSource Is Nothing Then Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            Dim objExcel As New GarviLin.UniLibrary.ExportToExcel
            Dim xls_title_array As New ArrayList
            ' Titles go in cells A1 and A2, the second being the tree's trimmed caption, and the
            ' grid is exported below them.
            xls_title_array.Add(New GarviLin.UniLibrary.Xls_title("A1", "A1", "DANH SÁCH SINH VIÊN", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            xls_title_array.Add(New GarviLin.UniLibrary.Xls_title("A2", "A2", trvLop.Tieu_de.Trim(), New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            objExcel.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, xls_title_array, 3, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If grdDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            ' Load danh sách sinh viên
            Dim dtv As DataView = grdDanhSachSinhVien.DataSource
            Dim Id_lop_list As String = Me.trvLop.ID_lop_list
            Dim objDs As New DanhSach_BLL(Id_lop_list)
            ' Lưu Mã sinh viên xóa
            Dim ma_sv_del As String = ""
            Dim Xac_nhan As Boolean = False
            ' Only rows whose "Chon" box is ticked are removed, one Delete_DanhSach call per
            ' student and class pair.
            For i As Integer = 0 To dtv.Count - 1
                If CBool(dtv.Item(i)("Chon")) = True Then
                    ' Confirmation is asked once, at the first ticked row. Answering No exits
                    ' before anything is deleted. After a Yes, later rows skip the prompt because
                    ' Xac_nhan is already True.
                    If Not Xac_nhan AndAlso Thongbao("Bạn có muốn xóa danh sách sinh viên được chọn khỏi lớp không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                        Xac_nhan = True
                    Else
                        If Xac_nhan = False Then
                            Exit Sub
                        End If
                    End If
                    objDs.Delete_DanhSach(CInt(dtv.Item(i)("ID_sv")), CInt(dtv.Item(i)("ID_lop")))
                    ' Each deleted code is appended with a leading separator, so two deletions
                    ' give ", SV01, SV02". The non-empty string then signals that at least one row
                    ' was removed.
                    ma_sv_del &= ", " & dtv.Item(i)("Ma_sv").ToString
                End If
            Next
            ' Nếu có xóa
            If ma_sv_del.Length > 0 Then
                Dim DSSVBLL As New DanhSachSinhVien_BLL
                Dim dtv2 As DataView = DSSVBLL.Load_DanhSachSinhVien_List(Id_lop_list, False).DefaultView
                Dim Loai_su_kien As String = ""
                Dim sv_nam, sv_nu As Integer
                sv_nam = DSSVBLL.So_sv_nam(dtv2)
                sv_nu = DSSVBLL.So_sv_nu(dtv2)
                grdDanhSachSinhVien.DataSource = dtv2
                Me.txtSo_sv.Text = sv_nam + sv_nu
                Me.txtNam.Text = sv_nam
                Me.txtNu.Text = sv_nu
                Thongbao("Bạn đã xóa thành công danh sách khỏi lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Dim Ghi_chu As String = ""
                Ghi_chu = "Xóa danh sách sinh viên có mã: " & ma_sv_del
                ' The deleted student codes are written to the log as a delete event.
                SaveLog(LoaiSuKien.Xoa, Ghi_chu)
            Else
                ' Reached when no row was ticked, or when the view is empty.
                Thongbao("Bạn hãy chọn danh sách sinh viên cần xóa khỏi lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_DanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dtv As New DataView
            dtv = grdDanhSachSinhVien.DataSource
            If dtv.Count = 0 Then Exit Sub
            ' Sorting the view changes the order shown in the grid too, since it is the same bound
            ' view. The report itself receives the view's underlying table.
            dtv.Sort = "SBD_order"
            Me.Cursor = Cursors.WaitCursor
            Dim v_trvLop As String = ""
            v_trvLop = Me.trvLop.Tieu_de
            Dim fReportView As New frmReportView
            fReportView.ShowDialog("RpDanhSachSinhVien2", dtv.Table, "", v_trvLop, "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_DSSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSSV.Click
        Try
            Dim dtv As New DataView
            dtv = grdDanhSachSinhVien.DataSource
            If dtv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim v_trvLop As String = ""
            v_trvLop = Me.trvLop.Tieu_de.ToUpper
            Dim fReportView As New frmReportView
            ' Passing the view itself gives the report the grid's current sort order, with the
            ' tree caption in upper case as title.
            fReportView.ShowDialog("DanhSachSinhVien", dtv, v_trvLop, "", "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_TongDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dtv As New DataView
            dtv = grdDanhSachSinhVien.DataSource
            If dtv.Count = 0 Then Exit Sub
            dtv.Sort = "SBD_order"
            Me.Cursor = Cursors.WaitCursor
            Dim v_trvLop As String = ""
            v_trvLop = "DANH SÁCH SINH VIÊN  " & trvLop.Tieu_de
            Dim fReportView As New frmReportView
            fReportView.ShowDialog("RpDanhSachSinhVien1", dtv.Table, "", v_trvLop, "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_DSThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dtv As New DataView
            dtv = grdDanhSachSinhVien.DataSource
            If dtv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' The table is copied so the added title column does not change the table bound to the
            ' grid.
            Dim dt As DataTable = dtv.Table.Copy
            ' Thêm column tên trường
            dt.Columns.Add("Tieu_de_Ten_truong")
            Dim objTieuDeTruongBll As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            ' The school title is stored only in the first row, taken from the first BaoCaoTieuDe
            ' entry, or left empty when none exist. Row 0 exists because the view was checked to
            ' be non-empty.
            If objTieuDeTruongBll.Count > 0 Then
                dt.Rows(0)("Tieu_de_Ten_truong") = objTieuDeTruongBll.BaoCaoTieuDe(0).Tieu_de_Ten_truong
            Else
                dt.Rows(0)("Tieu_de_Ten_truong") = ""
            End If
            Dim frmRp As New frmReportView
            frmRp.ShowDialog_RFix("RpDanhSachSinhVien_HocTap", dt)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or clears "Chon" on every row of the view, which sets the selection that
    ''' cmdDelete_Click acts on.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim dtv As DataView = grdDanhSachSinhVien.DataSource
        If Not dtv Is Nothing Then
            For i As Integer = 0 To dtv.Count - 1
                dtv.Item(i)("Chon") = optAll.Checked
            Next
        End If
    End Sub

    Private Sub cmdPrint_baotin_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim dtv As New DataView
            dtv = grdDanhSachSinhVien.DataSource
            If dtv.Count = 0 Then Exit Sub
            ' Works on a copy of the table, so the statistics column is never added to the grid's
            ' own data.
            Dim dt As DataTable = dtv.Table.Copy
            If Not dt.Columns.Contains("So_lieu_thong_ke") Then
                dt.Columns.Add("So_lieu_thong_ke")
            End If
            ' Every row gets the same summary text built from the count boxes, e.g. "Tổng số sinh
            ' viên 27 (Nam:12,Nữ:15)".
            For Each dr As DataRow In dt.Rows
                dr("So_lieu_thong_ke") = "Tổng số sinh viên " & Me.txtSo_sv.Text & " (Nam:" & Me.txtNam.Text & ",Nữ:" & Me.txtNu.Text & ")"
            Next
            ' The report receives the copy's default view, ordered by class and then by the
            ' name-order column, regardless of the grid's sort.
            dt.DefaultView.Sort = "Ten_lop,Hoten_order"
            Me.Cursor = Cursors.WaitCursor
            Dim Tieu_de As String = ""
            Dim Tieu_de_lop As String = ""
            Tieu_de = "DANH SÁCH HỌC SINH, SINH VIÊN"
            Dim fReportView As New frmReportView
            fReportView.ShowDialog("DSSV_Mau2", dt.DefaultView, Tieu_de, Tieu_de_lop, "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPint_nhieu_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPint_nhieu_lop.Click
        Try
            Dim dtv As New DataView
            dtv = grdDanhSachSinhVien.DataSource
            If dtv.Count = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim v_trvLop As String = ""
            ' The title uses the course heading from the tree rather than the class caption, and
            ' the view is passed in the grid's current order.
            v_trvLop = "DANH SÁCH SINH VIÊN " & trvLop.Tieu_de_KhoaHoc.ToUpper
            Dim fReportView As New frmReportView
            fReportView.ShowDialog("Danhsachsinhviennhieulop", dtv, v_trvLop, "", "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Dim dtv As DataView
        Try
            dtv = grdDanhSachSinhVien.DataSource
            If Not dtv Is Nothing Then
                ' Index 0 sorts by student code and index 1 by the name-order column. Any other
                ' index leaves the current sort unchanged.
                Select Case cmbOrder.SelectedIndex
                    Case 0
                        dtv.Sort = "Ma_sv"
                    Case 1
                        dtv.Sort = "Hoten_order"
                End Select
            End If
            ' The view is re-assigned as the data source even when it is Nothing.
            grdDanhSachSinhVien.DataSource = dtv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
End Class
