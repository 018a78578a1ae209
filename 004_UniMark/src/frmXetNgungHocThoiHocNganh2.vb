' Lists students for one semester and year as one of three views, chosen by cmbHien_thi: index 0,
' 1 and 2 call XetNgungHocSinhVienNganh2, XetThoiHocSinhVienNganh2 and XetHocTiepSinhVienNganh2 on
' DiemHocVu. The result is bound to the grid as a DataView. Users tick rows through its "Chon"
' column, one by one or all at once with chkAll. The view index decides which of the three action
' buttons is enabled. Each action writes the ticked rows through clsCTDT2 and then re-runs the
' filter so the grid and count reflect the change.
Imports C1.Win.C1FlexGrid
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business


Public Class frmXetNgungHocThoiHocNganh2
    ''' <summary>
    ''' Shared by the three action handlers; each ticked row becomes one update call on this
    ''' instance.
    ''' </summary>
    Dim clsCTDT2 As New DanhSachNganh2_BLL

#Region " Code Window "
    ''' <summary>
    ''' Setting cmbHien_thi to index 0 here raises SelectedIndexChanged, so the button enabling for
    ''' view 0 is already in place when the load handler continues.
    ''' </summary>
    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            cmbHien_thi.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    Private Sub frmXetNgungHocThoiHocNganh2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadComboBoxHocKyNamHoc()
        cmbHien_thi.SelectedIndex = 0
        ' The class filter loaded here supplies objLop, which every filter query receives.
        HeKhoaKhoaNganh2.Load_HeKhoaKhoa()
        SetUpDataGridView(grdViewSinhVienNganh2)

        ' Called after the view index is set in load, so the enabling handler has already run.
        ' Changing the view later enables items by index and then applies the same rights again.
        SetQuyenTruyCap(Nothing, Nothing, cmdHocTiepNganh2, cmdThoiHocNganh2)
        SetQuyenTruyCap(Nothing, cmdNgungNganh2, Nothing, Nothing)
    End Sub


    Private Sub frmXetNgungHocThoiHocNganh2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90-degree angle makes the gradient run top to bottom across the whole form; the
        ' brush is created and disposed on every paint.
        Dim backBrush As Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(backBrush, 0, 0, Me.Width, Me.Height)
        backBrush.Dispose()
    End Sub


    Private Sub frmXetNgungHocThoiHocNganh2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Only the Delete key is handled; the form-wide combo clearing is delegated with the
            ' form itself as the container.
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdLocDanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDanhSach.Click
        Try
            Dim clsCTDTNganh2 As New DanhSachNganh2_BLL
            Dim ds As New DataView
            Dim clsDiemHV As New GarviLin.MarkCore.Business.DiemHocVu

            ' Both a semester and a non-empty year are required before any query runs.
            If cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                Select Case cmbHien_thi.SelectedIndex
                    Case 0
                        ' The semester is passed one-based, so the first combo item is sent as 1.
                        ds = clsDiemHV.XetNgungHocSinhVienNganh2(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaNganh2.objLop)
                    Case 1
                        ds = clsDiemHV.XetThoiHocSinhVienNganh2(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaNganh2.objLop)
                    Case 2
                        ds = clsDiemHV.XetHocTiepSinhVienNganh2(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaNganh2.objLop)
                End Select
                ' The count shown comes from the returned view, so it matches the rows bound to
                ' the grid on the next line.
                lblSo_sv.Text = ds.Count
                grdViewSinhVienNganh2.DataSource = ds
                Thongbao("Đã lọc xong sinh viên " & cmbHien_thi.Text, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải nhập học kỳ, năm học để xét !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        ' Exactly one action button is enabled per view: suspend for view 0, expel for view 1,
        ' continue for view 2.
        Select Case cmbHien_thi.SelectedIndex
            Case 0
                cmdNgungNganh2.Enabled = True
                cmdThoiHocNganh2.Enabled = False
                cmdHocTiepNganh2.Enabled = False
            Case 1
                cmdNgungNganh2.Enabled = False
                cmdThoiHocNganh2.Enabled = True
                cmdHocTiepNganh2.Enabled = False
            Case 2
                cmdNgungNganh2.Enabled = False
                cmdThoiHocNganh2.Enabled = False
                cmdHocTiepNganh2.Enabled = True
        End Select
        ' Access rights are applied after the index-based enabling, so they can disable a button
        ' that the Select Case just enabled.
        SetQuyenTruyCap(Nothing, Nothing, cmdHocTiepNganh2, cmdThoiHocNganh2)
        SetQuyenTruyCap(Nothing, cmdNgungNganh2, Nothing, Nothing)
    End Sub

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            ' The grid source is read back as the DataView bound by the filter. Before any filter
            ' has run it is Nothing, so ds.Count raises an exception and the Catch reports it.
            Dim ds As DataView = grdViewSinhVienNganh2.DataSource
            For i = 0 To ds.Count - 1
                ' Writes into the same "Chon" column that the three action handlers read to pick
                ' rows.
                ds.Item(i)("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdNgungNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNgungNganh2.Click
        Try
            If Thongbao("Bạn có muốn nhập ngừng học cho sinh viên này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim ds As DataView = grdViewSinhVienNganh2.DataSource
                Dim count As Integer = 0
                For i = 0 To ds.Count - 1
                    ' The "Chon" value is used directly as the Boolean test, so the bound view
                    ' must contain that column.
                    If ds.Item(i)("Chon") Then
                        ' True marks the row's ID_sv/ID_dt2 pair through the same update that the
                        ' continue action calls with False.
                        clsCTDT2.Update_svSinhVienNganh2_NgungHoc(ds.Item(i)("ID_sv"), ds.Item(i)("ID_dt2"), True)
                        count += 1
                    End If
                Next
                If count > 0 Then
                    Thongbao("Đã ngừng học " & count.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' Re-running the filter with Nothing arguments is possible because the handler
                    ' ignores sender and e. It reloads the grid, so updated students drop out of
                    ' or stay in the list as the query decides, and it shows its own message.
                    cmdLocDanhSach_Click(Nothing, Nothing)
                Else
                    Thongbao("Bạn phải chọn sinh viên để ngừng học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdThoiHocNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoiHocNganh2.Click
        Try
            If Thongbao("Chắc chắn bạn muốn buộc thôi học ngành 2 sinh viên này không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim ds As DataView = grdViewSinhVienNganh2.DataSource
                Dim count As Integer = 0
                For i = 0 To ds.Count - 1
                    If ds.Item(i)("Chon") Then
                        ' Each ticked row is updated by its own call, so an exception part way
                        ' through leaves earlier rows already updated and skips the refresh.
                        clsCTDT2.Update_svSinhVienNganh2_ThoiHoc(ds.Item(i)("ID_sv"), ds.Item(i)("ID_dt2"), True)
                        count += 1
                    End If
                Next
                If count > 0 Then
                    Thongbao("Đã buộc thôi học " & count.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    cmdLocDanhSach_Click(Nothing, Nothing)
                Else
                    Thongbao("Bạn phải chọn sinh viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdHocTiepNganh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHocTiepNganh2.Click
        Try
            If Thongbao("Bạn có muốn nhập học tiếp cho sinh viên này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim ds As DataView = grdViewSinhVienNganh2.DataSource
                Dim count As Integer = 0
                For i = 0 To ds.Count - 1
                    If ds.Item(i)("Chon") Then
                        ' Passing False to the NgungHoc update reverses the flag that
                        ' cmdNgungNganh2 sets to True.
                        clsCTDT2.Update_svSinhVienNganh2_NgungHoc(ds.Item(i)("ID_sv"), ds.Item(i)("ID_dt2"), False)
                        count += 1
                    End If
                Next
                If count > 0 Then
                    Thongbao("Đã xét học tiếp " & count.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    cmdLocDanhSach_Click(Nothing, Nothing)
                Else
                    Thongbao("Bạn phải chọn sinh viên để xét học tiếp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExcel.Click
        Try
            ' Exporting is refused only when nothing has been bound yet; an empty list still goes
            ' through.
            If grdViewSinhVienNganh2.DataSource Is Nothing Then Thongbao("Không có dữ liệu !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            Dim objXuatExcel As New GarviLin.UniLibrary.ExportToExcel
            ' The grid is exported as it is currently bound and displayed.
            objXuatExcel.ExportFromDataGridViewToExcel(grdViewSinhVienNganh2, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing the form discards any ticks that were not applied.
        Me.Close()
    End Sub

End Class
