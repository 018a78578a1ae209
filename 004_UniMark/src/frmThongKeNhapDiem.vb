' Windows form that summarises mark entry per row for a chosen term, school year and class, and
' compares each row's student count So_sv with its entered count So_sv_nhap. The summary button
' asks a new DiemTongHop for one of four tables, chosen by mark type and class type. It binds that
' table's default view to the grid, then calls the filter handler directly so the text and
' completeness filters apply at once. Load sets the combo defaults and sets Loader last. Excel
' export copies whatever the grid currently shows.
Imports GarviLin.BLL
Imports GarviLin.MarkCore
Imports GarviLin.MarkCore.Business
Imports GarviLin.UniLibrary
Imports GarviLin.Entity

Public Class frmThongKeNhapDiem
    Private clsDiemCore As New DiemTongHop
    Private dsID_lop As String = "0"
    Private dsID_dt As String = "0"
    Private Fillter As String = "1=1"
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Set True only at the end of Load; until then Add_MonHoc leaves cmbHienThi untouched.
    ''' </summary>
    Private Loader As Boolean = False
    Private Don_vi_su_dung As String = ""

    ''' <summary>
    ''' Fills the term and school-year combos, then clears their selection so neither starts with a
    ''' value picked.
    ''' </summary>
    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            Add_Hocky(cmbHoc_ky)
            cmbHoc_ky.SelectedIndex = -1
            cmbHoc_ky.SelectedIndex = -1
            Add_Namhoc(cmbNam_hoc)
            cmbNam_hoc.SelectedIndex = -1
            cmbNam_hoc.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Add_MonHoc(ByVal dvMonHoc As DataView)
        Try
            If Loader Then
                FillCombo(cmbHienThi, dvMonHoc, "ID_mon", "Ten_mon")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


#Region "Thực thi chương trình"
    Private Sub frmTongHopSinhVienThiLai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            ' Index 0 in each combo selects component marks, planned classes and the show-all
            ' filter. Setting cmbHienThi here fires the filter handler, which exits because the
            ' grid has no DataView yet.
            cmbLoaiDiem.SelectedIndex = 0
            cmbLoaiLop.SelectedIndex = 0
            cmbHienThi.SelectedIndex = 0
            SetUpDataGridView(grdViewDanhsachChitiet)
            Don_vi_su_dung = gDon_vi_su_dung
            ' Set after every control above is initialised, so Add_MonHoc only fills the combo
            ' once loading has finished.
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmTongHopSinhVienThiLai_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' The brush runs vertically from gBgColor1 to gBgColor2 across the whole form and is
        ' disposed right after filling.
        Dim BrushGradient As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(BrushGradient, 0, 0, Me.Width, Me.Height)
        BrushGradient.Dispose()
    End Sub

    Private Sub frmTongHopSinhVienThiLai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

#End Region

#Region "Hiển thị danh sách"

    ''' <summary>
    ''' Makes text safe inside a DataView LIKE pattern. Wildcard and bracket characters are wrapped
    ''' in brackets, and single quotes are doubled so the string literal stays closed, e.g. "A*B's"
    ''' becomes "A[*]B''s".
    ''' </summary>
    Private Shared Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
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
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Rebuilds the whole row filter from "1=1" on every change, so conditions never pile up
    ''' between calls. The typed text is matched anywhere in Ten_mon or Ho_ten.
    ''' </summary>
    Private Sub cmbID_mon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged, txtTen_mon.TextChanged, txtHo_ten.TextChanged
        Try
            Dim dv As DataView = CType(grdViewDanhsachChitiet.DataSource, DataView)
            ' Nothing is bound before the first summary, so there is nothing to filter.
            If dv Is Nothing Then Exit Sub
            Dim fillter As String = "1=1"
            If txtTen_mon.Text <> "" Then
                fillter += " AND Ten_mon LIKE '%" + EscapeLikeValue(txtTen_mon.Text.Trim) + "%'"
            End If
            If txtHo_ten.Text <> "" Then
                fillter += " AND Ho_ten LIKE '%" + EscapeLikeValue(txtHo_ten.Text.Trim) + "%'"
            End If
            ' Index 0 adds no condition. 1 keeps fully entered rows, 2 partly entered rows and 3
            ' rows with nothing entered. For example, So_sv=40 and So_sv_nhap=25 matches only
            ' index 2.
            If cmbHienThi.SelectedIndex = 1 Then
                fillter += " AND So_sv=So_sv_nhap"
            ElseIf cmbHienThi.SelectedIndex = 2 Then
                fillter += " AND So_sv>So_sv_nhap AND So_sv_nhap>0"
            ElseIf cmbHienThi.SelectedIndex = 3 Then
                fillter += " AND So_sv_nhap=0"
            End If
            dv.RowFilter = fillter
            ' Shows the number of rows left after filtering, not the size of the whole table.
            labSo_sv.Text = dv.Count

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Try
            ' A summary needs a training system chosen in HeKhoaKhoaLop1 (ID_he above zero).
            If HeKhoaKhoaLop1.ID_he > 0 Then
                Me.Cursor = Cursors.WaitCursor
                clsDiemCore = New DiemTongHop
                Dim dv As New DataView
                If cmbLoaiDiem.SelectedIndex = 0 Then 'Điểm thành phần
                    If cmbLoaiLop.SelectedIndex = 0 Then 'Lớp kế hoạch
                        ' The term is sent as the combo index plus one, so the first item is term
                        ' 1. With no selection, the value sent is 0.
                        dv = clsDiemCore.TongHopNhapDiemThanhPhanLopKeHoachHocKy(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop).DefaultView
                    Else 'Lớp tín chỉ
                        dv = clsDiemCore.TongHopNhapDiemThanhPhanLopTinChiHocKy(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop).DefaultView
                    End If
                ElseIf cmbLoaiDiem.SelectedIndex = 1 Then 'Điểm thi
                    If cmbLoaiLop.SelectedIndex = 0 Then 'Lớp kế hoạch
                        dv = clsDiemCore.TongHopNhapDiemThiLopKeHoachHocKy(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop).DefaultView
                    Else 'Lớp tín chỉ
                        dv = clsDiemCore.TongHopNhapDiemThiLopTinChiHocKy(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop).DefaultView
                    End If

                End If
                ' If cmbLoaiDiem is neither index 0 nor index 1, dv is still the empty DataView
                ' created above, and the grid is bound to it.
                grdViewDanhsachChitiet.DataSource = dv
                ' Reapplies the current filter boxes to the freshly bound view and updates the row
                ' count.
                cmbID_mon_SelectedIndexChanged(Nothing, Nothing)
                Me.Cursor = Cursors.Default
            Else
                Thongbao("Bạn phải chọn hệ đào tạo tổng hợp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' Restores the cursor here because the reset in the Try block is skipped when an
            ' exception is thrown.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Chitiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            Dim cls As New ExportToExcel
            cls.ExportFromDataGridViewToExcel(grdViewDanhsachChitiet, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Runs whether or not the export failed, so the wait cursor is always cleared.
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
