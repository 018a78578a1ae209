' Shows one student's marks by subject. For a selected subject row it also shows the component,
' exam and practical marks, and offers delete, update and export actions on them. Entering a
' student code loads the subject marks through ThongTinDiemSinhVien_BLL into grdViewDiem as a
' DataView, and the subject box then filters that view in place. Clicking a subject row fetches
' three detail tables by its ID_diem and narrows each to that row's attempt, semester and year.
' The buttons read the current row or DataSource of these grids, so they need grdViewDiem bound to
' a DataView first; each handler catches its own errors and passes the message to Thongbao.
Imports GarviLin
Imports GarviLin.MarkCore
Imports GarviLin.BLL.Business

Public Class frmThongTinDiemChiTietSinhVien

    ''' <summary>
    ''' Prepares the four grids before any data is bound. The score-processing button stays visible
    ''' only for the three account names listed.
    ''' </summary>
    Private Sub frmThongTinDiemChiTietSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetUpDataGridView(Me.grdViewDiem)
        Call SetUpDataGridView(Me.grdDiemThanhPhan)
        Call SetUpDataGridView(Me.grdDiemThi)
        Call SetUpDataGridView(Me.grdDiemThucHanh)
        If gobjUser.UserName <> "admin" And gobjUser.UserName <> "garvilin" And gobjUser.UserName <> "giaovu01" Then
            Me.cmdXulyDiem.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Repaints the whole client area with a vertical gradient from gBgColor1 to gBgColor2. At
    ''' angle 90 the colour runs from top to bottom. The brush is disposed after each paint because
    ''' every paint event creates a new one.
    ''' </summary>
    Private Sub frmBangDiemChiTietSinhVien_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim bgBrush As Brush
        Dim r As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        bgBrush = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Lets the Enter key reload the marks for the typed student code by reusing the same handler
    ''' that runs on focus changes.
    ''' </summary>
    Private Sub frmToChucThiAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call txtMa_sv_TextChanged(sender, e)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Runs when the student code box gains or loses focus, and on the Enter key, rather than on
    ''' each keystroke. So a lookup happens once per edit instead of once per character.
    ''' </summary>
    Private Sub txtMa_sv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_sv.Enter, txtMa_sv.Leave
        Try
            ' An empty code returns before any lookup, so the grids keep whatever they last
            ' showed.
            If txtMa_sv.Text = "" Then Exit Sub
            Dim objController As New ThongTinDiemSinhVien_BLL
            Dim objList As DataTable = objController.getThongTinDiem(txtMa_sv.Text)
            ' The label changes only when rows come back. For an unknown code it keeps the
            ' previous student's name while the grid is emptied.
            If objList.Rows.Count > 0 Then
                lblThong_tin.Text = objList.Rows(0).Item("Ho_ten").ToString + " - Lớp: " + objList.Rows(0).Item("Ten_lop").ToString
            End If
            ' Binding the DefaultView rather than the table is what lets the subject filter and
            ' the other handlers cast DataSource back to a DataView.
            Me.grdViewDiem.DataSource = objList.DefaultView
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the already loaded subject marks on each keystroke without another fetch.
    ''' </summary>
    Private Sub txtTen_mon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_mon.TextChanged
        Try
            Dim objView As DataView = Me.grdViewDiem.DataSource
            If objView IsNot Nothing Then
                ' Matches a name containing the text or a code equal to it. Typing To gives
                ' "Ten_mon like '%To%' OR Ky_hieu='To'", and a quote is doubled so O'Brien becomes
                ' 'O''Brien' inside the expression.
                objView.RowFilter = "Ten_mon like '%" & Me.txtTen_mon.Text.Replace("'", "''") & "%' OR Ky_hieu='" & txtTen_mon.Text.Replace("'", "''") & "'"
                Me.grdViewDiem.DataSource = objView
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the detail grids for the clicked subject row. The grid's current row index is used as
    ''' the position in the bound view.
    ''' </summary>
    Private Sub grdViewDiem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellClick
        Try
            If Me.grdViewDiem.CurrentCell Is Nothing = False Then
                Dim intRowIndex As Integer = Me.grdViewDiem.CurrentCell.RowIndex
                Dim objContronler As New ThongTinDiemSinhVien_BLL
                If intRowIndex >= 0 Then
                    Dim objViewDiem As DataView = Me.grdViewDiem.DataSource
                    ' All three detail tables are fetched by the same ID_diem. They are then
                    ' narrowed locally, because one ID_diem can hold rows for several attempts or
                    ' terms.
                    Dim objTableTP As DataTable = objContronler.getThongTinDiemThanhPhan(objViewDiem(intRowIndex).Item("ID_diem"))
                    Dim objTableThi As DataTable = objContronler.getThongTinDiemThi(objViewDiem(intRowIndex).Item("ID_diem"))
                    Dim objTableThucHanh As DataTable = objContronler.getThongTinDiemThucHanh(objViewDiem(intRowIndex).Item("ID_diem"))
                    ' Each filter starts as "1=1" so every clause can simply append " ANd ...". If
                    ' all three source fields are blank, the filter keeps every row.
                    Dim strRowTPFilter As String = "1=1"
                    Dim strRowThiFilter As String = "1=1"
                    Dim strRowThucHanhFilter As String = "1=1"
                    If objViewDiem(intRowIndex).Item("Lan_hoc_hp").ToString <> "" Then
                        ' Attempt and semester go in unquoted as numbers, while the year is quoted
                        ' as text. For Lan_hoc_hp 1, Hoc_ky_hp 2 and year V the component filter
                        ' becomes "1=1 ANd Lan_hoc_tp=1 ANd Hoc_ky_tp=2 ANd Nam_hoc_tp='V'".
                        strRowTPFilter = strRowTPFilter & " ANd Lan_hoc_tp=" & objViewDiem(intRowIndex).Item("Lan_hoc_hp").ToString
                    End If
                    If objViewDiem(intRowIndex).Item("Hoc_ky_hp").ToString <> "" Then
                        strRowTPFilter = strRowTPFilter & " ANd Hoc_ky_tp=" & objViewDiem(intRowIndex).Item("Hoc_ky_hp").ToString
                    End If
                    If objViewDiem(intRowIndex).Item("Nam_hoc_hp").ToString <> "" Then
                        strRowTPFilter = strRowTPFilter & " ANd Nam_hoc_tp='" & objViewDiem(intRowIndex).Item("Nam_hoc_hp").ToString & "'"
                    End If
                    'Thi 
                    If objViewDiem(intRowIndex).Item("Lan_hoc_hp").ToString <> "" Then
                        ' The exam filter uses the same three source fields, mapped to the exam
                        ' table's own column names.
                        strRowThiFilter = strRowThiFilter & " ANd Lan_hoc_thi=" & objViewDiem(intRowIndex).Item("Lan_hoc_hp").ToString
                    End If
                    If objViewDiem(intRowIndex).Item("Hoc_ky_hp").ToString <> "" Then
                        strRowThiFilter = strRowThiFilter & " ANd Hoc_ky_thi=" & objViewDiem(intRowIndex).Item("Hoc_ky_hp").ToString
                    End If
                    If objViewDiem(intRowIndex).Item("Nam_hoc_hp").ToString <> "" Then
                        strRowThiFilter = strRowThiFilter & " ANd Nam_hoc_thi='" & objViewDiem(intRowIndex).Item("Nam_hoc_hp").ToString & "'"
                    End If
                    'Thi Thực Hành
                    If objViewDiem(intRowIndex).Item("Lan_hoc_hp").ToString <> "" Then
                        ' The practical filter repeats the same pattern with the practical table's
                        ' column names.
                        strRowThucHanhFilter = strRowThucHanhFilter & " ANd Lan_hoc_thuc_hanh=" & objViewDiem(intRowIndex).Item("Lan_hoc_hp").ToString
                    End If
                    If objViewDiem(intRowIndex).Item("Hoc_ky_hp").ToString <> "" Then
                        strRowThucHanhFilter = strRowThucHanhFilter & " ANd Hoc_ky_thuc_hanh=" & objViewDiem(intRowIndex).Item("Hoc_ky_hp").ToString
                    End If
                    If objViewDiem(intRowIndex).Item("Nam_hoc_hp").ToString <> "" Then
                        strRowThucHanhFilter = strRowThucHanhFilter & " ANd Nam_hoc_thuc_hanh='" & objViewDiem(intRowIndex).Item("Nam_hoc_hp").ToString & "'"
                    End If
                    ' Filters are set before binding, so each grid shows only the matching rows
                    ' from the start.
                    objTableTP.DefaultView.RowFilter = strRowTPFilter
                    objTableThi.DefaultView.RowFilter = strRowThiFilter
                    objTableThucHanh.DefaultView.RowFilter = strRowThucHanhFilter
                    Me.grdDiemThanhPhan.DataSource = objTableTP.DefaultView
                    Me.grdDiemThi.DataSource = objTableThi.DefaultView
                    Me.grdDiemThucHanh.DataSource = objTableThucHanh.DefaultView
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected subject's marks after a Yes/No confirmation. It then removes the row
    ''' from the grid without reloading.
    ''' </summary>
    Private Sub cmdDeleteDiem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteDiem.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xóa toàn bộ điểm thành phần và điểm thi của môn học này không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim objController As New Business.DiemMonHoc
                ' The component view is read before any reload. It is refetched below only if it
                ' does not belong to the selected row.
                Dim objViewTP As DataView = Me.grdDiemThanhPhan.DataSource
                If Me.grdViewDiem.CurrentCell Is Nothing = False Then
                    Dim intRowIndex As Integer = Me.grdViewDiem.CurrentCell.RowIndex
                    If intRowIndex >= 0 Then
                        Dim objViewDiem As DataView = Me.grdViewDiem.DataSource
                        If objViewTP Is Nothing OrElse objViewTP.Count = 0 OrElse objViewTP(0).Item("ID_diem").ToString <> objViewDiem(intRowIndex).Item("ID_diem").ToString Then
                            Dim objBLL As New ThongTinDiemSinhVien_BLL
                            objViewTP = objBLL.getThongTinDiemThanhPhan(objViewDiem(intRowIndex).Item("ID_diem")).DefaultView
                        End If
                        ' With Lan_thi_hp set, the deletes are scoped to the row's attempt,
                        ' semester and year, and the exam delete also receives the current user
                        ' name. Without it, the subject record and mark are deleted by ID_diem
                        ' alone.
                        If objViewDiem(intRowIndex).Item("Lan_thi_hp").ToString <> "" Then
                            Call objController.Delete_DiemHocPhan(objViewDiem(intRowIndex).Item("ID_diem"), objViewDiem(intRowIndex).Item("Lan_thi_hp"), objViewDiem(intRowIndex).Item("Lan_hoc_hp"), objViewDiem(intRowIndex).Item("Hoc_ky_hp"), objViewDiem(intRowIndex).Item("Nam_hoc_hp"))
                            Call objController.Delete_DiemThi(objViewDiem(intRowIndex).Item("ID_diem"), objViewDiem(intRowIndex).Item("Lan_thi_hp"), objViewDiem(intRowIndex).Item("Lan_hoc_hp"), objViewDiem(intRowIndex).Item("Hoc_ky_hp"), objViewDiem(intRowIndex).Item("Nam_hoc_hp"), gobjUser.UserName)
                        Else
                            Call objController.Delete_DiemHocPhan(objViewDiem(intRowIndex).Item("ID_diem").ToString)
                            Call objController.Delete_Diem(objViewDiem(intRowIndex).Item("ID_diem").ToString)
                        End If
                        ' The component rows removed are the ones in grdDiemThanhPhan when a click
                        ' loaded it for this row, else the ones fetched for this row's ID_diem.
                        ' Components are only deleted when Lan_thi_hp is set.
                        For i As Integer = 0 To objViewTP.Count - 1
                            If objViewDiem(intRowIndex).Item("Lan_thi_hp").ToString <> "" Then
                                Call objController.Delete_DiemThanhPhan(objViewDiem(intRowIndex).Item("ID_diem"), objViewTP(i).Item("ID_thanh_phan"), objViewDiem(intRowIndex).Item("Lan_thi_hp"), objViewDiem(intRowIndex).Item("Lan_hoc_hp"), objViewDiem(intRowIndex).Item("Hoc_ky_hp"), objViewDiem(intRowIndex).Item("Nam_hoc_hp"), gobjUser.UserName)
                            End If
                        Next
                        ' The row is removed from the view and AcceptChanges commits that locally.
                        ' The row then disappears from the grid instead of staying as a pending
                        ' deletion in the table.
                        Call objViewDiem(intRowIndex).Delete()
                        Call objViewDiem.Table.AcceptChanges()
                        Thongbao("Đã xóa điểm môn học thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Passes the student's ID_sv to the year transfer and reports how many records it changed.
    ''' </summary>
    Private Sub cmdUpdateHocKyDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateHocKyDiem.Click
        Try
            Dim objContronler As New Business.DiemSinhVien
            Dim objViewDiem As DataView = Me.grdViewDiem.DataSource
            Dim intCount As Integer = 0
            If objViewDiem.Count > 0 Then
                ' ID_sv is taken from the first row because every row comes from a single
                ' student-code lookup. With an empty view, nothing is called and no message
                ' appears.
                Dim intIDsvDiem As Integer = objViewDiem(0).Item("ID_sv")
                intCount = objContronler.Transfer_From_NamHocCu_To_NamHocMoi_SinhVienHocTiep(intIDsvDiem, gobjUser.UserName)
                If intCount > 0 Then
                    Call Thongbao("Đã cập nhật năm học theo lớp mới " & intCount.ToString & " bản ghi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Call Thongbao("Không cập nhật được  bản ghi nào theo năm học của lớp mới, bạn hãy kiểm tra lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs Diem_CapNhat_IDDT_Nganh2 on the selected subject's ID_diem. The next handler does the
    ''' same with Diem_CapNhat_IDDT_Nganh1.
    ''' </summary>
    Private Sub cmdUpdateDiemNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateDiemNganh2.Click
        Try
            Dim objController As New Business.DiemSinhVien
            Dim objViewDiem As DataView = Me.grdViewDiem.DataSource
            Dim intCount As Integer = 0

            Dim intRowIndex As Integer = Me.grdViewDiem.CurrentCell.RowIndex
            ' The view must have rows and a row must be selected before the ID_diem is read at
            ' that position.
            If objViewDiem.Count > 0 AndAlso intRowIndex >= 0 Then
                Dim intIDDIem As Integer = objViewDiem(intRowIndex).Item("ID_diem")
                intCount = objController.Diem_CapNhat_IDDT_Nganh2(intIDDIem)
                ' The success message appears only when at least one record was updated.
                If intCount > 0 Then
                    Call Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Call Thongbao("Không cập nhật được bản ghi nào, bạn hãy kiểm tra lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the Nganh2 handler, differing only in the business method called.
    ''' </summary>
    Private Sub cmdUpdateDiemNganh1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateDiemNganh1.Click
        Try
            Dim objController As New Business.DiemSinhVien
            Dim objViewDiem As DataView = Me.grdViewDiem.DataSource
            Dim intCount As Integer = 0

            Dim intRowIndex As Integer = Me.grdViewDiem.CurrentCell.RowIndex
            ' Same guard as the Nganh2 handler: rows must exist and a row must be selected.
            If objViewDiem.Count > 0 AndAlso intRowIndex >= 0 Then
                Dim intIDDIem As Integer = objViewDiem(intRowIndex).Item("ID_diem")
                intCount = objController.Diem_CapNhat_IDDT_Nganh1(intIDDIem)
                ' The success message appears only when at least one record was updated.
                If intCount > 0 Then
                    Call Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Call Thongbao("Không cập nhật được bản ghi nào, bạn hãy kiểm tra lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the subject grid as currently shown, including any subject filter. It checks only
    ''' that something has been bound.
    ''' </summary>
    Private Sub cmdExportExcelMonhoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcelMonhoc.Click
        Try
            If Me.grdViewDiem.DataSource Is Nothing Then
                Call Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            'Đổ dữ liệu vào Excel
            Dim ExportToExcel As New UniLibrary.ExportToExcel
            Call ExportToExcel.ExportFromDataGridViewToExcel(Me.grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the component grid with the same arguments as the subject export, so it reflects the
    ''' filter set by the last row click.
    ''' </summary>
    Private Sub cmdExportExcelThanhPhan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcelThanhPhan.Click
        Try
            If Me.grdDiemThanhPhan.DataSource Is Nothing Then
                Call Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            'Đổ dữ liệu vào Excel
            Dim ExportToExcel As New UniLibrary.ExportToExcel
            Call ExportToExcel.ExportFromDataGridViewToExcel(Me.grdDiemThanhPhan, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the exam grid the same way. It is empty until a subject row has been clicked.
    ''' </summary>
    Private Sub cmdExportExcelThi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcelThi.Click
        Try
            If Me.grdDiemThi.DataSource Is Nothing Then
                Call Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            'Đổ dữ liệu vào Excel
            Dim ExportToExcel As New UniLibrary.ExportToExcel
            Call ExportToExcel.ExportFromDataGridViewToExcel(Me.grdDiemThi, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
