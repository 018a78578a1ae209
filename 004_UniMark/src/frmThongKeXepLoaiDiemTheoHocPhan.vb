' Builds a statistics window that counts and grades students' course marks for a chosen training
' system, semester and academic year, and shows the result either as a grid or as a chart. The
' Load handler fills the combo boxes and preselects values passed in through the ShowDialog
' overload. The Thong ke button asks a DiemHocPhanThongke object for a DataView, binds it to the
' grid, and then formats the grid headers and the chart from that same object and view. The print
' and Excel buttons reuse whatever the grid is bound to, and title it with the semester and year
' stored by the last run.
Imports C1.Win.C1FlexGrid
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore.Business
Imports GarviLin.BLL.Business
Imports GarviLin.Entity

Public Class frmThongKeXepLoaiDiemTheoHocPhan

    ''' <summary>
    ''' Result of the last statistics run. The grid is bound to it, and the chart reads its
    ''' percentage columns row by row.
    ''' </summary>
    Private mdvLop As DataView

    ''' <summary>
    ''' Values handed in by ShowDialog and read by the Load handler. mHoc_ky and mNam_hoc are
    ''' overwritten after each successful run, so report and Excel titles follow the last run rather
    ''' than the current combo selection.
    ''' </summary>
    Dim mID_he As Integer
    Dim mHoc_ky As Integer
    Dim mNam_hoc As String
    Dim mTich_luy As Boolean = False
    Dim mKyThongKe As Integer = 0
    ''' <summary>
    ''' Replaced on every run. Besides producing the data, it supplies the grade type list
    ''' (dtLoaiDiem), the chart's X labels (xNameChart) and the timing figures shown on F5.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemHocPhanThongke


    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a three-row merged header over columns that already exist from data binding, so the
    ''' grid's DataSource must be set before this is called. Every bound column is hidden first and
    ''' only the named ones are shown again.
    ''' </summary>
    Private Sub FormatFlexGrid_ThongKeXepLoai(ByVal clsDiemCore As DiemHocPhanThongke, ByVal dtThongKe As DataTable)
        fgKetQuaThongKe.AllowMergingFixed = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        fgKetQuaThongKe.Cols.Fixed = 1
        fgKetQuaThongKe.Rows.Fixed = 3
        fgKetQuaThongKe.Rows.DefaultSize = 20

        ' The three fixed rows carry the same text in a column where the caption should span all
        ' of them, and AllowMerging on rows and columns makes those cells merge.
        Dim i As Integer = 0
        fgKetQuaThongKe.Rows(0).AllowMerging = True
        fgKetQuaThongKe.Rows(1).AllowMerging = True
        fgKetQuaThongKe.Rows(2).AllowMerging = True

        fgKetQuaThongKe.Cols(0).Width = 30
        ' This call sets DefaultSize to 25, so the 20 set just above does not take effect.
        Format_fix_region(fgKetQuaThongKe)

        For i = 0 To dtThongKe.Columns.Count - 1
            fgKetQuaThongKe.Cols(dtThongKe.Columns(i).ColumnName.ToString()).Visible = False
        Next i

        fgKetQuaThongKe.Item(0, 0) = My.Resources.STT
        fgKetQuaThongKe.Item(1, 0) = My.Resources.STT
        fgKetQuaThongKe.Item(2, 0) = My.Resources.STT

        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True


        ' Numbers the data rows from 1 beneath the fixed rows. For example, with 3 fixed rows and
        ' Rows.Count of 8, rows 3 to 7 get 1 to 5.
        For i = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe.Item(i, 0) = i - fgKetQuaThongKe.Rows.Fixed + 1
        Next
        fgKetQuaThongKe.Item(0, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe.Item(1, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe.Item(2, "Ten_lop") = cmbNhomTheo.Text

        ' Index 0 of the grouping combo gets a narrower name column (150), and any other grouping
        ' gets 400.
        If cmbNhomTheo.SelectedIndex = 0 Then
            fgKetQuaThongKe.Cols("Ten_lop").Width = 150
        Else
            fgKetQuaThongKe.Cols("Ten_lop").Width = 400
        End If
        fgKetQuaThongKe.Cols("Ten_lop").AllowMerging = True
        fgKetQuaThongKe.Cols("Ten_lop").Visible = True

        fgKetQuaThongKe.Item(0, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe.Item(1, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe.Item(2, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 50
        fgKetQuaThongKe.Cols("Tong_so_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols("Tong_so_sv").AllowMerging = True
        fgKetQuaThongKe.Cols("Tong_so_sv").Visible = True

        ' Each grade type i becomes a pair of columns with suffix i+1: a count column and a
        ' percent column. Row 0 holds the shared caption, row 1 the grade name (merging across the
        ' pair), and row 2 tells count from percent. For example, four grade types give the
        ' columns Tong_so_sv_XL1 to XL4 and Tong_pt_sv_XL1 to XL4, which must exist in the
        ' returned view.
        For i = 0 To clsDiemCore.dtLoaiDiem.Rows.Count - 1
            fgKetQuaThongKe(0, "Tong_so_sv_XL" & (i + 1).ToString) = My.Resources.Phan_loai_hoc_tap
            fgKetQuaThongKe(1, "Tong_so_sv_XL" & (i + 1).ToString) = clsDiemCore.dtLoaiDiem.Rows(i)("Ten_loai").ToString
            fgKetQuaThongKe(2, "Tong_so_sv_XL" & (i + 1).ToString) = My.Resources.So_luong
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i + 1).ToString).Width = 65
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i + 1).ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i + 1).ToString).Visible = True

            fgKetQuaThongKe(0, "Tong_pt_sv_XL" & (i + 1).ToString) = My.Resources.Phan_loai_hoc_tap
            fgKetQuaThongKe(1, "Tong_pt_sv_XL" & (i + 1).ToString) = clsDiemCore.dtLoaiDiem.Rows(i)("Ten_loai").ToString
            fgKetQuaThongKe(2, "Tong_pt_sv_XL" & (i + 1).ToString) = "%"
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i + 1).ToString).Width = 50
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i + 1).ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i + 1).ToString).Visible = True
        Next

        fgKetQuaThongKe.Item(0, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe.Item(1, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe.Item(2, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Width = 80
        fgKetQuaThongKe.Cols("Ngay_tong_hop").AllowMerging = True
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Visible = True
        fgKetQuaThongKe.Cols("Ngay_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        fgKetQuaThongKe.Item(0, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Item(1, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Item(2, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols("Ghi_chu").AllowMerging = True
        fgKetQuaThongKe.Cols("Ghi_chu").Visible = True
    End Sub

    ''' <summary>
    ''' Draws one series per grade type. Its Y values are that type's percentage column across all
    ''' rows of mdvLop, and its X values come from xNameChart. CDbl throws on a DBNull cell, and the
    ''' caller's Catch then shows that error.
    ''' </summary>
    Private Sub FormatChart_ThongKeXepLoai(ByVal clsDiemCore As DiemHocPhanThongke)
        C1Chart1.ChartGroups(0).ChartData.SeriesList.Clear()
        Dim cds As C1.Win.C1Chart.ChartDataSeries

        Dim i As Integer
        Dim j As Integer
        Dim yValues As List(Of Double)

        For i = 0 To clsDiemCore.dtLoaiDiem.Rows.Count - 1
            yValues = New List(Of Double)
            For j = 0 To mdvLop.Count - 1
                yValues.Add(CDbl(mdvLop.Item(j)("Tong_pt_sv_XL" & (i + 1).ToString)))
            Next j
            cds = C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
            cds.Label = clsDiemCore.dtLoaiDiem.Rows(i)("Ten_loai").ToString
            cds.X.CopyDataIn(clsDiemCore.xNameChart.ToArray())
            cds.Y.CopyDataIn(yValues.ToArray())
        Next
        ' Pins the Y axis at 0 so that percentage bars start from zero.
        C1Chart1.ChartArea.AxisY.Min = 0
        C1Chart1.Legend.Visible = True
    End Sub

    ''' <summary>
    ''' Applies the shared look: bold fixed rows and regular normal cells, both centred, with
    ''' sandy-brown borders.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        'Format Grid mau.
        fg.Rows.DefaultSize = 25
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        fg.Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Adds a named cell style with a red-on-grey look to the given grid. Being Shared, it needs no
    ''' form instance.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim myfont As New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim sty As CellStyle = fg.Styles.Add("ThiLai_Style")
        sty.BackColor = Color.LightGray
        sty.Border.Color = Color.Gray
        sty.ForeColor = Color.Red
        sty.Font = myfont
        sty.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

    End Sub

    ''' <summary>
    ''' Stores the arguments and then opens the form modelessly with Show. Load runs on first Show
    ''' and reads these fields, so they are in place before the combos are preselected.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_he As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, Optional ByVal KyThongKe As Integer = 0, Optional ByVal Tich_luy As Boolean = False)
        mID_he = ID_he
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKyThongKe = KyThongKe
        Me.Show()
    End Sub

    Private Sub frmThongKeXepLoaiTheoLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadComboBox()
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()

        ' The object is first built with the scale combo's current index and is used only to read
        ' QuyChe. The three listed regulations select scale index 1 and all others select index 0.
        clsDiemCore = New DiemHocPhanThongke(mID_he, CType(cmbThangDiem.SelectedIndex, DiemHocPhanThongke.ThangDiem))
        If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
            cmbThangDiem.SelectedIndex = 1
        Else
            cmbThangDiem.SelectedIndex = 0
        End If

        HeKhoaKhoaLop1.cmbID_he.SelectedValue = mID_he
        ' A semester number maps to a zero-based combo index, so semester 1 selects index 0. A
        ' value of 0 leaves the combo unselected.
        If mHoc_ky > 0 Then
            cmbHoc_ky.SelectedIndex = mHoc_ky - 1
        End If
        If mNam_hoc <> "" Then
            cmbNam_hoc.Text = mNam_hoc
        End If

        cmbNhomTheo.SelectedIndex = 0
        cmbHienThi.SelectedIndex = 0
        cmbKyThongKe.SelectedIndex = 0

        ' Passes cmdPrint as the sender, as if that control had raised the event.
        Call ThietLapHienThiBaoCao(cmdPrint, Nothing)
    End Sub

    ''' <summary>
    ''' Fills the whole form with a vertical (90 degree) gradient between the two global colours.
    ''' The brush is disposed on each paint to release its GDI handle.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myBrush As Brush
        Dim myRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90S)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    Private Sub frmThongKeXepLoaiTheoLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' F5 reports the timings held by the current core object, which are those of the last run
        ' or of the object created in Load.
        If e.KeyCode = Keys.F5 Then
            Dim mTotalSeconds, mTotalSeconds_Database, mTotalSeconds_Process As Double
            mTotalSeconds = clsDiemCore.TotalSeconds
            mTotalSeconds_Database = clsDiemCore.TotalSeconds_Database
            mTotalSeconds_Process = clsDiemCore.TotalSeconds_Process
            Thongbao("Tổng thời gian xử lý là: " & mTotalSeconds.ToString & " giây" & " - Trong đó Truy vấn dữ liệu: " & mTotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & mTotalSeconds_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdThongKe_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            ' A run needs a system ID above 0, a semester selected and a non-empty year. Otherwise
            ' only the message is shown and the grid keeps its previous data.
            If HeKhoaKhoaLop1.ID_he > 0 And cmbHoc_ky.SelectedIndex >= 0 And cmbNam_hoc.Text <> "" Then
                Me.Cursor = Cursors.WaitCursor
                ' A fresh core object per run keeps the grade types and chart labels in line with
                ' the chosen system and scale. The combo indexes are cast straight to the grouping
                ' and scale enums, so the item order must match the enum order.
                clsDiemCore = New DiemHocPhanThongke(HeKhoaKhoaLop1.ID_he, CType(cmbThangDiem.SelectedIndex, DiemHocPhanThongke.ThangDiem))
                mdvLop = clsDiemCore.ThongKeLoaiDiemHocPhan(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, CType(cmbNhomTheo.SelectedIndex, DiemHocPhanThongke.NhomThongke), CType(cmbThangDiem.SelectedIndex, DiemHocPhanThongke.ThangDiem))

                fgKetQuaThongKe.DataSource = mdvLop
                ' Semester index 0 is stored as semester 1, matching the value passed to the query
                ' above.
                mHoc_ky = cmbHoc_ky.SelectedIndex + 1
                mNam_hoc = cmbNam_hoc.Text
                ' Formatting runs only after DataSource is set, because it addresses columns by
                ' name. The chart is built from mdvLop after that.
                FormatFlexGrid_ThongKeXepLoai(clsDiemCore, mdvLop.Table)
                FormatChart_ThongKeXepLoai(clsDiemCore)
                Me.Cursor = Cursors.Default
            Else
                Thongbao("Bạn phải chọn hệ đào tạo, học kỳ, năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Restores the cursor whether the run succeeded or threw.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        ' Index 0 shows the grid. Any other index shows the chart, bringing the chosen control to
        ' the front.
        If cmbHienThi.SelectedIndex = 0 Then
            fgKetQuaThongKe.Visible = True
            fgKetQuaThongKe.BringToFront()
            C1Chart1.Visible = False
        Else
            fgKetQuaThongKe.Visible = False
            C1Chart1.Visible = True
            C1Chart1.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four print buttons. The late-bound sender.Name picks the report
    ''' template, so renaming a button leaves mtenRpt unset for it.
    ''' </summary>
    Private Sub cmdPrintMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintMau1.Click, cmdPrintMau2.Click, cmdPrintMau3.Click, cmdPrintMau4.Click
        Try
            Dim mtenRpt As String
            Me.Cursor = Cursors.WaitCursor
            Try
                Select Case sender.Name
                    Case "cmdPrintMau1"
                        mtenRpt = "ThongKeXepLoaiDiemTheoHocPhanMau1"
                    Case "cmdPrintMau2"
                        mtenRpt = "ThongKeXepLoaiDiemTheoHocPhanMau2"
                    Case "cmdPrintMau3"
                        mtenRpt = "ThongKeXepLoaiDiemTheoHocPhanMau3"
                    Case "cmdPrintMau4"
                        mtenRpt = "ThongKeXepLoaiDiemTheoHocPhanMau4"
                End Select
                ' The report is fed the grid's bound DataView, meaning the last successful run's
                ' data rather than anything displayed in the grid cells.
                If fgKetQuaThongKe.DataSource IsNot Nothing Then
                    Dim dvInput As DataView = CType(fgKetQuaThongKe.DataSource, DataView)
                    Dim mTenBaoCao, mTieuDe, mDanhMucHienThi As String
                    ' The title uses mHoc_ky and mNam_hoc, which hold the semester and year of the
                    ' last statistics run.
                    If mHoc_ky > 0 And mNam_hoc <> "" Then
                        ' For example, with semester 2 and a year text Y the title reads "... HỌC
                        ' KỲ 2 NĂM HỌC Y". Without a semester it shows only the year, and with
                        ' neither it falls back to the whole-course title.
                        mTenBaoCao = "THỐNG KÊ XẾP LOẠI HỌC TẬP HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
                    ElseIf mNam_hoc <> "" Then
                        mTenBaoCao = "THỐNG KÊ XẾP LOẠI HỌC TẬP NĂM HỌC " & mNam_hoc
                    Else
                        mTenBaoCao = "THỐNG KÊ XẾP LOẠI HỌC TẬP TOÀN KHÓA"
                    End If

                    mTieuDe = HeKhoaKhoaLop1.Tieu_de
                    Dim frm As New frmReportView

                    ' Opens the report viewer with the template, data, title, the selection
                    ' caption from the system/faculty/class control, and the remaining fixed
                    ' arguments.
                    frm.ShowDialog(mtenRpt, dvInput, mTenBaoCao, mTieuDe, mDanhMucHienThi, "", False)
                Else
                    Thongbao("Không có dữ liệu thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            Dim xls As ExportToExcel = New ExportToExcel()
            ' Headings come from the title records for the user's unit. When at least one exists,
            ' the first record supplies the two top lines in A1:B1 and A2:B2.
            Dim objTieuDeThongKe As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim lisHeading As New ArrayList()
            If objTieuDeThongKe.Count > 0 Then
                lisHeading.Add(New Xls_title("A1", "B1", objTieuDeThongKe.get_BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                lisHeading.Add(New Xls_title("A2", "B2", objTieuDeThongKe.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            Dim mTieuDe As String
            ' Uses the same three-way title rule as printing, based on the semester and year of
            ' the last run.
            If mHoc_ky > 0 And mNam_hoc <> "" Then
                mTieuDe = "THỐNG KÊ XẾP LOẠI HỌC TẬP HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
            ElseIf mNam_hoc <> "" Then
                mTieuDe = "THỐNG KÊ XẾP LOẠI HỌC TẬP NĂM HỌC " & mNam_hoc
            Else
                mTieuDe = "THỐNG KÊ XẾP LOẠI HỌC TẬP TOÀN KHÓA"
            End If
            ' The report title and selection caption span columns A to N in rows 3 and 4, above
            ' the exported grid content.
            lisHeading.Add(New Xls_title("A3", "N3", mTieuDe, New Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
            lisHeading.Add(New Xls_title("A4", "N4", HeKhoaKhoaLop1.Tieu_de, New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            xls.ExportFromC1flexgridToExcel(fgKetQuaThongKe, lisHeading, 6, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Closing is also reachable through Escape in the KeyDown handler.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


End Class
