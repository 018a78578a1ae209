Imports GarviLin.BLL.Business
Imports UniSystem.mdlMsg
''' <summary>
''' Form that loads the students of the class picked in trvLop into grdDanhSachSinhVien, fills in
''' student and parent passwords for rows marked Active, saves them, filters rows by code or name,
''' and exports the grid to Excel.
''' </summary>
Public Class frmUserSinhVien

    ''' <summary>
    ''' Stays False until frmUserSinhVien_Load has finished, so trvLop_Select ignores any selection
    ''' event raised earlier, for example while Load_TreeView fills the tree.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim dsID_lop As String = ""
    Dim mdt As DataTable
    ''' <summary>
    ''' Created in trvLop_Select and reused by cmdSave_Click, so a class must be selected before
    ''' saving.
    ''' </summary>
    Dim objDanhSach As DanhSachSinhVien_BLL
    ''' <summary>
    ''' Load du lieu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmUserSinhVien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trvLop.Load_TreeView()
        Call SetQuyenTruyCap(Nothing, cmdSave, cmdCreateSV, cmdCreatePhuhuynh)
        Call SetUpDataGridView(grdDanhSachSinhVien)
        Loader = True
    End Sub
    ''' <summary>
    ''' Ve mau nen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmUserSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90-degree angle makes the gradient run vertically, from gBgColor1 at the top to
        ' gBgColor2 at the bottom.
        Using backgroundBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(backgroundBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    ''' <summary>
    ''' Khi click chon tên lop thi load danh sách sinh viên của lớp đó lên!
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader = False Then Exit Sub
            ' Loads only when the tree gives a class ID list and Khoa_hoc is positive; any other
            ' selection leaves the current grid unchanged.
            If Not trvLop.ID_lop_list Is Nothing AndAlso trvLop.Khoa_hoc > 0 Then
                dsID_lop = trvLop.ID_lop_list
                objDanhSach = New DanhSachSinhVien_BLL
                mdt = objDanhSach.Load_List_DanhSachSinhVien_List(dsID_lop)
                grdDanhSachSinhVien.DataSource = mdt.DefaultView()
                ' Applies whatever is already typed in the code and name boxes to the new view and
                ' refreshes the row count in txtSo_sv.
                txtMa_sv_KeyPress(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Check all
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        If Not grdDanhSachSinhVien.DataSource Is Nothing Then
            Dim mdt As DataView = grdDanhSachSinhVien.DataSource
            ' DataView.Count covers only rows that pass the current RowFilter, so rows hidden by
            ' the search boxes keep their Active value.
            For i As Integer = 0 To mdt.Count - 1
                mdt(i)("Active") = chkAll.Checked
            Next
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Tạo mat khau dua tren ma sv và ngày sinh
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateSV.Click
        Try
            Dim mdt As DataView = grdDanhSachSinhVien.DataSource
            Dim mTieuDe As String = ""
            ' Only visible rows whose Active flag is True are changed. The new values stay in the
            ' bound table until cmdSave_Click writes them.
            For i As Integer = 0 To mdt.Count - 1
                If CBool(mdt(i)("Active")) = True Then
                    ' The four checkbox combinations are mutually exclusive. With student code
                    ' SV01 and birth date 5 March 2001, both boxes give SV0105032001, code only
                    ' gives SV01, date only gives 05032001, and neither gives an empty password.
                    If chkMa_sv.Checked = True And chkNgay_sinh.Checked = True Then
                        mdt(i)("Mat_khau") = mdt(i)("Ma_sv") & getMat_khau(CDate(mdt(i)("Ngay_sinh")))
                    End If
                    If chkMa_sv.Checked = True And chkNgay_sinh.Checked = False Then
                        mdt(i)("Mat_khau") = mdt(i)("Ma_sv")
                    End If
                    If chkMa_sv.Checked = False And chkNgay_sinh.Checked = True Then
                        mdt(i)("Mat_khau") = getMat_khau(CDate(mdt(i)("Ngay_sinh")))
                    End If
                    If chkMa_sv.Checked = False And chkNgay_sinh.Checked = False Then
                        mdt(i)("Mat_khau") = ""
                    End If
                End If
            Next
            mTieuDe = "Tạo tài khoản sinh viên của " & trvLop.Tieu_de
            SaveLog(LoaiSuKien.Them, mTieuDe)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' tao mat khau phu huynh dua tren ma sv, ngay sinh
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdCreatePhuhuynh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreatePhuhuynh.Click
        Try
            Dim mdt As DataView = grdDanhSachSinhVien.DataSource
            Dim mTieuDe As String = ""
            For i As Integer = 0 To mdt.Count - 1

                ' Uses the same four-way rule as cmdCreate_Click, but writes to
                ' Mat_khau_phu_huynh, so the student password is left unchanged.
                If CBool(mdt(i)("Active")) = True Then
                    If chkMa_sv.Checked = True And chkNgay_sinh.Checked = True Then
                        mdt(i)("Mat_khau_phu_huynh") = mdt(i)("Ma_sv") & getMat_khau(CDate(mdt(i)("Ngay_sinh")))
                    End If
                    If chkMa_sv.Checked = True And chkNgay_sinh.Checked = False Then
                        mdt(i)("Mat_khau_phu_huynh") = mdt(i)("Ma_sv")
                    End If
                    If chkMa_sv.Checked = False And chkNgay_sinh.Checked = True Then
                        mdt(i)("Mat_khau_phu_huynh") = getMat_khau(CDate(mdt(i)("Ngay_sinh")))
                    End If
                    If chkMa_sv.Checked = False And chkNgay_sinh.Checked = False Then
                        mdt(i)("Mat_khau_phu_huynh") = ""
                    End If
                End If
            Next
            mTieuDe = "Tạo tài khoản sinh viên của " & trvLop.Tieu_de
            SaveLog(LoaiSuKien.Them, mTieuDe)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim mdt As DataView = grdDanhSachSinhVien.DataSource
            Dim mTieuDe As String = ""
            Dim obj As GarviLin.Entity.Entity.DanhSachSinhVien
            ' Every row in the filtered view is sent, whether or not it is Active, so Active=False
            ' is saved as well. Rows hidden by the filter are not sent.
            For i As Integer = 0 To mdt.Count - 1
                obj = New GarviLin.Entity.Entity.DanhSachSinhVien
                obj.ID_sv = mdt(i)("ID_SV")
                obj.ID_lop = mdt(i)("ID_lop")
                obj.Mat_khau = mdt(i)("Mat_khau").ToString
                obj.Mat_khau_phu_huynh = mdt(i)("Mat_khau_phu_huynh").ToString
                obj.Active = CBool(mdt(i)("Active"))

                ' Each row is its own update call. If one fails, the Catch shows the error, and
                ' rows sent before it stay updated.
                objDanhSach.Update_DanhSachSinhVien_QuyenTruyCap(obj)
            Next
            mTieuDe = "Cập nhật tài khoản sinh viên của " & trvLop.Tieu_de
            SaveLog(LoaiSuKien.Sua, mTieuDe)
            Thongbao("Cập nhật thành công mật khẩu và trạng thái kích hoạt mật khẩu sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Exits when no class has been loaded yet, because the grid has no data source until
            ' trvLop_Select sets one.
            If grdDanhSachSinhVien.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim obj As New GarviLin.UniLibrary.ExportToExcel
            Dim mColls As New ArrayList
            ' The first two title cells hold the heading and the class title. The grid contents
            ' are then written from the DataGridView itself, so only the rows currently filtered
            ' in are exported.
            Call mColls.Add(New GarviLin.UniLibrary.Xls_title("A1", "A1", "DANH SÁCH SINH VIÊN", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            Call mColls.Add(New GarviLin.UniLibrary.Xls_title("A2", "A2", trvLop.Tieu_de.Trim, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            Call obj.ExportFromDataGridViewToExcel(grdDanhSachSinhVien, mColls, 3, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the row filter from both search boxes. Example: code box "12" and empty name box
    ''' give "1=1 AND Ma_sv like '%12%'". The "1=1" seed lets each condition be added with AND. The
    ''' event arguments are never read, so callers pass Nothing.
    ''' </summary>
    Private Sub txtMa_sv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMa_sv.KeyPress, txtHo_ten.KeyPress
        If grdDanhSachSinhVien.DataSource Is Nothing Then Exit Sub
        Dim mdv As DataView = grdDanhSachSinhVien.DataSource
        mdv.RowFilter = ""
        Dim mFilter As String = "1=1"
        If txtMa_sv.Text.Trim <> "" Then
            mFilter &= " AND Ma_sv like '%" & EscapeLike(txtMa_sv.Text.Trim) & "%'"
        End If
        If txtHo_ten.Text.Trim <> "" Then
            mFilter &= " AND Ho_ten like '%" & EscapeLike(txtHo_ten.Text.Trim) & "%'"
        End If
        mdv.RowFilter = mFilter
        grdDanhSachSinhVien.DataSource = mdv
        txtSo_sv.Text = mdv.Count
        Return
    End Sub

    ''' <summary>
    ''' KeyPress fires before the typed character reaches the box. This TextChanged handler
    ''' reapplies the filter with the updated text, and it also covers pasted or deleted text.
    ''' </summary>
    Private Sub txtMa_sv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged, txtHo_ten.TextChanged
        txtMa_sv_KeyPress(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a DataView LIKE pattern. Wildcards and brackets are wrapped
    ''' in brackets, and a quote is doubled so the string literal stays closed. For example, "50%"
    ''' becomes "50[%]" and "O'Neil" becomes "O''Neil".
    ''' </summary>
    Private Function EscapeLike(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In value
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function


    Private Sub grdDanhSachSinhVien_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdDanhSachSinhVien.CellFormatting
    End Sub

    ''' <summary>
    ''' Formats a birth date as ddMMyyyy with zero padding. For example, 5 March 2001 gives
    ''' "05032001". Dates before 1900 return an empty string, so only the student-code part, if
    ''' selected, is used.
    ''' </summary>
    Private Function getMat_khau(ByVal Ngay_sinh As Date) As String

        Dim mDay As String
        Dim mMonth As String
        If Ngay_sinh.Year < 1900 Then Return ""
        mDay = Ngay_sinh.Day
        mMonth = Ngay_sinh.Month
        ' Day and month are converted implicitly from Integer to String, so single digits are
        ' padded by a length check rather than by a format string.
        If mDay.Length <= 1 Then mDay = "0" & mDay
        If mMonth.Length <= 1 Then mMonth = "0" & mMonth
        Return mDay & mMonth & Ngay_sinh.Year
    End Function

End Class
