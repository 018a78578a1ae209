' Shows, filters, saves, prints and exports a list of students for the class or classes picked in
' the tree. Selecting a tree node loads rows through the business layer and binds the table's
' DefaultView to the grid. Every later step works on that bound DataView, so the combo and text
' filters decide which rows are counted, saved and printed. Saving writes each visible row as an
' insert or update with a fixed type id of 1.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary

Public Class frmDanhSachNoTotNghiepKhac
    Dim Loader As Boolean = False
    Private Sub frmDanhSachNoTotNghiepKhac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting SelectedIndex below raises the filter handler, but it does nothing yet because
        ' the grid has no DataSource until a tree node is chosen.
        SetUpDataGridView(grdViewNoTotNghiepKhac)

        cmbHienThi.SelectedIndex = 0

        '--Load tree
        trvLop.Load_TreeView()
        SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)

        Loader = True
    End Sub
    Private Sub frmDanhSachNoTotNghiepKhac_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#Region "Custom Control"


    Private Sub frmDanhSachNoTotNghiepKhac_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the gradient vertically, from gBgColor1 at the top to
        ' gBgColor2 at the bottom, across the whole form.
        Using brush As Drawing.Brush = New Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
#End Region
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        ' Rows load only when the tree gives a class list and a positive ID_khoa; otherwise the
        ' current grid contents are kept.
        If trvLop.ID_lop_list IsNot Nothing And trvLop.ID_khoa > 0 Then
            Dim _ID_lop_list As String = trvLop.ID_lop_list
            Dim _BLL As New DanhSachNoTotNghiepKhac_BLL
            grdViewNoTotNghiepKhac.DataSource = _BLL.Load_DanhSachNoTotNghiepKhac_List_All(_ID_lop_list).DefaultView
            ' The handler is called directly so the current combo choice and search text are
            ' applied to the new view and the total is refreshed.
            cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Also handles TextChanged, so the filter is rebuilt on every keystroke in the search box. The
    ''' "1=1" seed lets each condition be appended with " AND" whatever the selection.
    ''' </summary>
    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged, txtMa_ho_ten.TextChanged
        Dim dtSinhVien As DataView = grdViewNoTotNghiepKhac.DataSource
        If dtSinhVien IsNot Nothing Then
            Dim strFilter As String = "1=1"
            'Hiển thị tất cả
            If cmbHienThi.SelectedIndex = 1 Then
                strFilter &= " AND Ly_do<>''"
            ElseIf cmbHienThi.SelectedIndex = 2 Then
                strFilter &= " AND Ly_do Is Null"
            End If

            'Tim theo ho ten
            If txtMa_ho_ten.Text.Trim <> "" Then
                ' Quotes are doubled for the RowFilter expression, for example O'Neil becomes
                ' O''Neil. Ho_ten uses the trimmed text as a substring match; Ma_sv uses the
                ' untrimmed text as an exact match.
                strFilter &= " AND (Ho_ten LIKE'%" & txtMa_ho_ten.Text.Trim.Replace("'", "''") & "%' OR Ma_sv='" & txtMa_ho_ten.Text.Replace("'", "''") & "')"
            End If

            'Format thong bao tong so luong
            dtSinhVien.RowFilter = strFilter
            txtTong_so.Text = dtSinhVien.Count.ToString

        End If
    End Sub
    'Luu
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim _v As DataView = grdViewNoTotNghiepKhac.DataSource
        If _v Is Nothing Then Exit Sub
        Dim _BLL As New DanhSachNoTotNghiepKhac_BLL()

        ' DataView.Count and indexing follow the RowFilter, so only rows visible under the current
        ' filter are saved.
        For i As Integer = 0 To _v.Count - 1
            Dim _Enti As New DanhSachNoTotNghiepKhac()
            _Enti.ID_loai_no_khac = 1
            _Enti.ID_sv = _v(i)("ID_sv")
            ' A DBNull Ly_do becomes an empty string through ToString.
            _Enti.Ly_do = _v(i)("Ly_do").ToString
            _Enti.CreateUserName = gobjUser.UserName
            ' Each row is written as an insert when no record exists for this ID_sv and type, or
            ' as an update when one does.
            If Not _BLL.DanhSachNoTotNghiepKhac_CheckExits(_Enti.ID_sv, _Enti.ID_loai_no_khac) Then
                _BLL.Insert_DanhSachNoTotNghiepKhac(_Enti)
            Else
                _BLL.Update_DanhSachNoTotNghiepKhac(_Enti)
            End If
        Next

        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Cursor = Cursors.WaitCursor
        Try
            If grdViewNoTotNghiepKhac.DataSource IsNot Nothing Then
                Dim _dtSource As DataView = grdViewNoTotNghiepKhac.DataSource
                Dim _TieuDe1 As String = "DANH SÁCH NỢ TỐT NGHIỆP KHÁC"
                Dim _TieuDe2 As String = trvLop.Tieu_de
                Dim _TieuDe3 As String = Nothing
                Dim _strName As String = "DanhSachNoTotNghiepKhac"
                Dim _f As New frmReportView
                ' The report receives the filtered DataView, so it prints only the rows currently
                ' shown.
                _f.ShowDialog(_strName, _dtSource, _TieuDe1, _TieuDe2, _TieuDe3, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Placed after the Try block, so the cursor is reset on success and after any caught
        ' exception.
        Cursor = Cursors.Default
    End Sub
    Private Sub cmdExcel_Click(sender As Object, e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewNoTotNghiepKhac.DataSource IsNot Nothing Then
                Dim _XuatExcel As New ExportToExcel
                Dim FileName As String = ""
                ' Exports the grid itself starting at row 1, column 1, in Times New Roman size 12.
                _XuatExcel.ExportFromDataGridViewToExcel(grdViewNoTotNghiepKhac, Nothing, 1, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
