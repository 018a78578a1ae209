' Shows the course units open for improvement exams in a chosen term and school year, and the
' students registered for the selected unit. From there the user can tick students and delete
' their registrations, print a detail or summary report, or export the student grid to Excel. The
' Load handler fills the term and year combos, styles both grids and loads the course list, and
' only then sets Loader. Until Loader is set, the grid and combo change handlers do nothing. After
' that, changing the current course row reloads the student grid, and changing the term or year
' reloads the course list.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Public Class frmDanhSachDangKyThiCaiThien
    ''' <summary>
    ''' The term and year are set by one ShowDialog overload, but every course reload overwrites
    ''' them from the combos. The student load, delete and report titles then use them.
    ''' </summary>
    Public mHoc_ky As Integer = 0
    Public mNam_hoc As String = ""
    ''' <summary>
    ''' Passed unchanged to both BLL loads. Only the string ShowDialog overload sets it, so it stays
    ''' empty otherwise.
    ''' </summary>
    Private mID_lop_list As String = ""
    ''' <summary>
    ''' Stays False until Load finishes, so events raised while combos fill and grids bind in Load
    ''' do not start reloads.
    ''' </summary>
    Private Loader As Boolean = False
    Public mdvDanhsach As DataView

    ''' <summary>
    ''' When greater than 0, the course list is narrowed to that one ID. At 0 every loaded course
    ''' shows.
    ''' </summary>
    Public mID_mon As Integer = 0
    Private Sub Load_danh_sach_mon_thi_cai_thien()
        Try
            ' CInt throws if the combo text is not numeric; the Catch below shows the message.
            mHoc_ky = CInt(cmbHoc_ky.Text)
            mNam_hoc = cmbNam_hoc.Text
            Dim _DanhSachThiCaiThien_BLL As New DanhSachThiCaiThien_BLL
            Dim dv As DataView = _DanhSachThiCaiThien_BLL.Load_danh_sach_mon_thi_cai_thien(mHoc_ky, mNam_hoc, mID_lop_list).DefaultView
            ' For example, mID_mon = 12 gives the filter "ID_mon=12".
            If mID_mon > 0 Then
                dv.RowFilter = "ID_mon=" & mID_mon
            End If
            ' Binding raises DataSourceChanged, which, once Loader is True, reloads the student
            ' grid for the new current row.
            grdDanhSachMon.DataSource = dv
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub Load_danh_sach_sinh_vien_mon_thi_cai_thien()
        Try
            Dim _DanhSachThiCaiThien_BLL As New DanhSachThiCaiThien_BLL
            ' Commits any pending cell edit before the bound view is read.
            grdDanhSachMon.EndEdit()
            Dim dvDanhSachMon As DataView = grdDanhSachMon.DataSource
            If grdDanhSachMon.CurrentRow Is Nothing = False Then
                ' The grid row index is used as a position in the view, which holds because the
                ' grid is bound directly to this DataView.
                Dim ID_mon As Integer = dvDanhSachMon.Item(grdDanhSachMon.CurrentRow.Index).Item("ID_mon")
                Dim tblDanhSachSinhVien_CaiThien As System.Data.DataTable = _DanhSachThiCaiThien_BLL.Load_danh_sach_sinh_vien_mon_thi_cai_thien(mHoc_ky, mNam_hoc, mID_lop_list, ID_mon)
                grdDanhSachSinhVienThiCaiThien.DataSource = tblDanhSachSinhVien_CaiThien.DefaultView
                ' The student count shown is the row count of the fresh table's default view.
                txtSo_sv.Text = tblDanhSachSinhVien_CaiThien.DefaultView.Count
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the term, year and view, then opens modally. Load later re-reads the term and year
    ''' from the combos.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dvDanhsach As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mdvDanhsach = dvDanhsach
        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' Limits both the course and student loads to the given class list.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_lop_list As String)
        mID_lop_list = ID_lop_list
        Me.ShowDialog()
    End Sub
    Private Sub frmDanhSachDangKyThiCaiThien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBoxHocKyNamHoc()
            mdlCommon.SetUpDataGridView(grdDanhSachMon)
            mdlCommon.SetUpDataGridView(grdDanhSachSinhVienThiCaiThien)

            Load_danh_sach_mon_thi_cai_thien()
            mdlCommon.SetQuyenTruyCap(Nothing, Nothing, cmdRemove, Nothing)
            ' Set only after the first course load, so that load's binding events do not trigger
            ' the student load.
            Loader = True

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub frmDanhSachDangKyThiCaiThien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim ttBounds As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim gBrush As Brush
        ' A 90-degree angle makes the gradient run vertically from gBgColor1 to gBgColor2. The
        ' brush is created and disposed on every paint.
        gBrush = New Drawing2D.LinearGradientBrush(ttBounds, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        gBrush.Dispose()
    End Sub

    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            mdlCommon.Add_Hocky(cmbHoc_ky)
            mdlCommon.Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Three grid events share this handler, so the student grid may reload more than once per user
    ''' action.
    ''' </summary>
    Private Sub grdDanhSachMon_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachMon.CellClick, grdDanhSachMon.CurrentCellChanged, grdDanhSachMon.DataSourceChanged
        Try
            If Loader = True Then
                Load_danh_sach_sinh_vien_mon_thi_cai_thien()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub chkAllSV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllSV.CheckedChanged
        Try
            ' If the student grid was never bound, dv is Nothing and dv.Count throws into the
            ' Catch.
            Dim dv As DataView = grdDanhSachSinhVienThiCaiThien.DataSource
            If dv.Count <= 0 Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To dv.Count - 1
                ' Writes the checkbox state into the Chon column of every row in the view, ticking
                ' or clearing all students.
                dv.Item(i).Item("Chon") = chkAllSV.Checked
            Next
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one registration per ticked row, keyed by term, year, ID_sv and ID_mon.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            Dim _DanhSachThiCaiThien_BLL As New DanhSachThiCaiThien_BLL
            Dim dv As DataView = grdDanhSachSinhVienThiCaiThien.DataSource
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To dv.Count - 1
                If dv.Item(i).Item("Chon") Then
                    _DanhSachThiCaiThien_BLL.Delete_DanhSachThiCaiThien(mHoc_ky, mNam_hoc, dv.Item(i).Item("ID_sv"), dv.Item(i).Item("ID_mon"))
                End If
            Next
            ' Reloading after the loop removes the deleted students from the grid. The course list
            ' is not reloaded.
            Load_danh_sach_sinh_vien_mon_thi_cai_thien()
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao("Đã xóa danh sách đăng ký học lại thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' Restores the cursor on failure, since the normal reset is skipped.
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdPrintChiTiet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintChiTiet.Click
        Try
            Dim dvDanhSachSinhVienThiCaiThien As New DataView
            dvDanhSachSinhVienThiCaiThien = grdDanhSachSinhVienThiCaiThien.DataSource
            If dvDanhSachSinhVienThiCaiThien.Count = 0 Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim Title As String = "DANH SÁCH ĐĂNG KÝ HỌC LẠI HỌC KỲ " & mHoc_ky.ToString() & " NĂM HỌC " & mNam_hoc
            Dim Subtile As String = ""
            Dim strTen_mon As String = ""
            Dim dblSo_hoc_trinh As Double
            Dim Mau_in As String
            ' If there is no current cell this throws into the Catch. A negative index leaves an
            ' empty name and 0 units, giving the subtitle "Học phần  (0 ĐV tín chỉ)".
            Dim Index As Integer = grdDanhSachMon.CurrentCell.RowIndex
            Dim dvDanhSachMon As DataView = grdDanhSachMon.DataSource
            If Index >= 0 Then
                strTen_mon = dvDanhSachMon.Item(Index).Item("Ten_mon")
                dblSo_hoc_trinh = dvDanhSachMon.Item(Index).Item("So_hoc_trinh")
            End If
            Subtile = "Học phần " & strTen_mon & " (" & dblSo_hoc_trinh.ToString() & " ĐV tín chỉ)"
            Dim _frmReportView As New frmReportView()
            Mau_in = "DanhSachThiCaiThienDangKyChiTiet"
            ' The whole underlying table goes to the report, not only the view's visible rows.
            _frmReportView.ShowDialog(Mau_in, dvDanhSachSinhVienThiCaiThien.Table, Title, Subtile, "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdPrintTongHop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintTongHop.Click
        Try
            Dim dv As New DataView
            ' The course view may carry the ID_mon RowFilter. The report below receives dv.Table,
            ' so filtered-out courses are included.
            dv = grdDanhSachMon.DataSource
            If dv.Count = 0 Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim Title As String = "TỔNG HỢP HỌC PHẦN ĐĂNG KÝ HỌC LẠI HỌC KỲ " & mHoc_ky.ToString() & " NĂM HỌC " & mNam_hoc
            Dim _frmReportView As New frmReportView()

            _frmReportView.ShowDialog("DanhSachThiCaiThienDangKyTongHop", dv.Table, Title, "", "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Checks only that the grid has a data source. An empty bound list is still exported.
            If grdDanhSachSinhVienThiCaiThien.DataSource Is Nothing = True Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim _ExportToExcel As New ExportToExcel()
            _ExportToExcel.ExportFromDataGridViewToExcel(grdDanhSachSinhVienThiCaiThien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            ' Changing the term or year after load reloads the course list. Any error here is
            ' ignored without a message.
            If Loader = True Then
                Load_danh_sach_mon_thi_cai_thien()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdAdd_TCT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd_TCT.Click
        Try
            ' Tag = 1 lets the caller, after ShowDialog returns, tell this button apart from the
            ' Close button, which leaves Tag unset.
            Me.Tag = 1
            Close()

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

End Class
