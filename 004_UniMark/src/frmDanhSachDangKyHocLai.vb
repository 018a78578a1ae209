' Shows a modal dialog that lists the courses with retake registrations for a semester and school
' year, and the students registered for the selected course row. Callers pass the semester, the
' year and a view or a class-id list through a ShowDialog overload. Load fills the combo boxes,
' sets up both grids and loads the course list, and only then sets the Loader flag, so grid and
' combo events start refreshing data. Choosing a course row reloads the student grid. Ticked
' students can be deleted, and the lists can be printed or exported. The add button closes the
' form with Tag set to 1.
Imports System.Windows.Forms
Imports GarviLin.BLL
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports GarviLin
Imports GarviLin.UniLibrary

Public Class frmDanhSachDangKyHocLai
    ''' <summary>
    ''' Semester and year used by every query. Callers set them first, and they are overwritten from
    ''' the combo boxes on each course reload.
    ''' </summary>
    Public mHoc_ky As Integer = 0
    Public mNam_hoc As String = ""
    ''' <summary>
    ''' Set only by the class-list ShowDialog overload, otherwise left empty. It is passed to both
    ''' list queries.
    ''' </summary>
    Private mID_lop_list As String = ""
    ''' <summary>
    ''' Stays False until Load has finished, so events raised while the combos and grids are being
    ''' filled do not start reloads early.
    ''' </summary>
    Private Loader As Boolean = False
    Public mdvDanhsach As DataView
    ''' <summary>
    ''' When above zero, the course list is narrowed to this one course. Being public, it must be
    ''' set before the dialog is shown.
    ''' </summary>
    Public mID_mon As Integer = 0

    Private Sub Load_danh_sach_mon_hoc_lai()
        Try
            ' A non-numeric semester text makes this conversion throw, and the message is shown by
            ' the Catch block.
            mHoc_ky = CType(cmbHoc_ky.Text, Integer)
            mNam_hoc = cmbNam_hoc.Text
            Dim bo As New DanhSachHocLai_BLL
            Dim dv As DataView = bo.Load_danh_sach_mon_hoc_lai(mHoc_ky, mNam_hoc, mID_lop_list).DefaultView
            ' For example, mID_mon = 12 gives the filter "ID_mon=12", which keeps only that
            ' course's rows in the view.
            If mID_mon > 0 And dv IsNot Nothing Then
                dv.RowFilter = "ID_mon=" & mID_mon
            End If
            grdDanhSachMon.DataSource = dv
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_danh_sach_hoc_sinh_mon_hoc_lai()
        Try
            Dim bo As New DanhSachHocLai_BLL
            ' Commits any pending cell edit, so the current row is settled before it is read.
            grdDanhSachMon.EndEdit()
            Dim dvMon As DataView = grdDanhSachMon.DataSource
            If grdDanhSachMon.CurrentRow IsNot Nothing Then
                ' The grid is bound to this view, so the grid's current row index also indexes the
                ' view row.
                Dim ID_mon As Integer = CType(dvMon(grdDanhSachMon.CurrentRow.Index)("ID_mon").ToString, Integer)
                Dim Lan_cap As String = dvMon(grdDanhSachMon.CurrentRow.Index)("Ten_lop_hoc_lai").ToString
                Dim tb As DataTable = bo.Load_danh_sach_sinh_vien_mon_hoc_lai(mHoc_ky, mNam_hoc, mID_lop_list, ID_mon)
                ' Single quotes are doubled for the filter expression. For example, a name A'B
                ' becomes 'A''B'. Only the students of the selected row's retake class stay
                ' visible.
                tb.DefaultView.RowFilter = "Ten_lop_hoc_lai='" & Lan_cap.Replace("'", "''") & "'"
                grdDanhSachSinhVienHocLai.DataSource = tb.DefaultView
                ' Counts the rows left after filtering, not the whole table.
                txtSo_sv.Text = CType(tb.DefaultView.Count, String)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Both overloads store their arguments before the modal show, because the Load handler reads
    ''' the semester, year and class list.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dvDanhsach As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mdvDanhsach = dvDanhsach
        Me.ShowDialog()
    End Sub

    Public Overloads Sub ShowDialog(ByVal ID_lop_list As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mID_lop_list = ID_lop_list
        Me.ShowDialog()
    End Sub

    Private Sub frmDanhSachDangKyHocLai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Order matters: the combos must hold values before the course load reads them, and
            ' Loader is set last.
            LoadComboBoxHocKyNamHoc()
            SetUpDataGridView(grdDanhSachMon)
            SetUpDataGridView(grdDanhSachSinhVienHocLai)
            Load_danh_sach_mon_hoc_lai()
            SetQuyenTruyCap(Nothing, Nothing, cmdRemove, Nothing)
            Loader = True
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDanhSachDangKyHocLai_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' Vertical gradient between the two global colours across the whole form. The brush is
        ' disposed right after the fill.
        Dim brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            ' A semester is selected only when a positive one was given. The year text is always
            ' assigned, even when it is empty.
            If mHoc_ky > 0 Then
                cmbHoc_ky.SelectedValue = mHoc_ky
            End If
            cmbNam_hoc.Text = mNam_hoc
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves three events. DataSourceChanged makes the student grid follow each course
    ''' reload, and nothing happens until Loader is True.
    ''' </summary>
    Private Sub grdDanhSachMon_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDanhSachMon.CurrentCellChanged, grdDanhSachMon.CellClick, grdDanhSachMon.DataSourceChanged
        Try
            If Loader = True Then
                Load_danh_sach_hoc_sinh_mon_hoc_lai()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAllSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllSV.CheckedChanged
        Try
            Dim dv As DataView = grdDanhSachSinhVienHocLai.DataSource
            ' Sets the Chon flag on the rows of the filtered view only, so students of other
            ' retake classes are left untouched.
            If dv.Count > 0 Then
                Me.Cursor = Cursors.WaitCursor
                For i As Integer = 0 To dv.Count - 1
                    dv(i)("Chon") = chkAllSV.Checked
                Next
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            Dim bo As New DanhSachHocLai_BLL
            Dim dv As DataView = grdDanhSachSinhVienHocLai.DataSource
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To dv.Count - 1
                ' Only ticked rows are deleted. Each deletion is keyed by semester, year, student
                ' ID and course ID.
                If CType(dv(i)("Chon"), Boolean) Then
                    bo.Delete_DanhSachHocLai(mHoc_ky, mNam_hoc, CType(dv(i)("ID_sv"), Integer), CType(dv(i)("ID_mon"), Integer))
                End If
            Next
            ' Reloads the student grid so deleted students disappear from it.
            Load_danh_sach_hoc_sinh_mon_hoc_lai()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            mdlMsg.Thongbao("Đã xóa danh sách đăng ký học lại thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintChiTiet.Click
        Try
            Dim dv As DataView = New DataView
            dv = grdDanhSachSinhVienHocLai.DataSource
            If dv.Count = 0 Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim Title As String = "DANH SÁCH ĐĂNG KÝ HỌC LẠI HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
            Dim subTitle As String = ""
            ' The course for the subtitle comes from the course grid's current cell row. With a
            ' negative index, the name stays empty and the credits stay 0.
            Dim index As Integer = grdDanhSachMon.CurrentCell.RowIndex
            Dim dvmon As DataView = grdDanhSachMon.DataSource
            Dim Ten_mon As String = ""
            Dim So_hoc_trinh As Double
            If index >= 0 Then
                Ten_mon = dvmon(index)("Ten_mon")
                So_hoc_trinh = dvmon(index)("So_hoc_trinh")
            End If
            ' For example, course X with 3 credits gives "Học phần X (3 ĐV tín chỉ)".
            subTitle = "Học phần " & Ten_mon & " (" & So_hoc_trinh.ToString & " ĐV tín chỉ)"
            Dim rv As New frmReportView
            Dim Rep As String = "DanhSachHocLaiDangKyChiTiet"
            ' Passes the rows of the view, so the class filter on the view is carried into the
            ' report.
            rv.ShowDialog(Rep, dv.ToTable(), Title, subTitle, "", "", False)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrintTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTongHop.Click
        Try
            Dim dv As DataView = New DataView
            dv = grdDanhSachMon.DataSource
            If dv.Count = 0 Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            Dim Title As String = "TỔNG HỢP HỌC PHẦN ĐĂNG KÝ HỌC LẠI HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
            Dim rv As New frmReportView
            ' Passes the view's whole underlying table, so the course filter set through mID_mon
            ' is not applied to this summary report.
            rv.ShowDialog("DanhSachHocLaiDangKyTongHop", dv.Table, Title, "", "", "", False)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Only a missing data source is checked. An empty but bound grid is still exported.
            If grdDanhSachSinhVienHocLai.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ep As New ExportToExcel
            ep.ExportFromDataGridViewToExcel(grdDanhSachSinhVienHocLai, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles both combos. Reloading the course list changes its data source, which in turn
    ''' refreshes the student grid.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If Loader = True Then
                Load_danh_sach_mon_hoc_lai()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_TCT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd_TCT.Click
        Try
            ' Tag 1 lets the caller see, after ShowDialog returns, that the add button was used.
            ' Closing with cmdClose leaves Tag unchanged.
            Me.Tag = 1
            Me.Close()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
