' Lets the user pick a training system, term, year, grouping, grade scale and statistics period,
' then asks DiemThongke for a DataView of academic-ranking counts and percentages per row. The
' result is shown either as a C1FlexGrid with three merged header rows or as a C1Chart of
' percentages per ranking. ShowDialog stores the caller's values in fields, and the Load handler
' copies them into the combos. cmdThongKe_Click builds a fresh DiemThongke, fills mdvLop, rewrites
' mHoc_ky and mNam_hoc to match the chosen period, then formats the grid and the chart. Printing
' and Excel export reuse those two fields for their titles, so they describe the last statistics
' pass.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms
Imports GarviLin.MarkCore.Business
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Public Class frmThongKeXepLoaiHocTapTheoLop

    ''' <summary>
    ''' mdvLop holds the last ThongKeXepLoaiHocTap result, which the grid binds to and the chart
    ''' reads row by row. mHoc_ky and mNam_hoc start as the ShowDialog values; after each pass, 0
    ''' and "" mean the title is not limited to a term or a year.
    ''' </summary>
    Dim mdvLop As DataView, mID_he As Integer, mHoc_ky As Integer, mNam_hoc As String
    ''' <summary>
    ''' mKyThongKe is the cmbKyThongKe index applied in Load, 0 unless the caller passes one.
    ''' </summary>
    Private mTich_luy As Boolean = False, mKyThongKe As Integer = 0
    ''' <summary>
    ''' Replaced in Load and again on every statistics pass, so the F5 timing figures always come
    ''' from the most recent instance.
    ''' </summary>
    Dim clsDiemCore As New DiemThongke
#Region "Khu vuc ham dung chung"
    ''' <summary>
    ''' Must run before Load sets the index and text of the term and year combos. Errors are only
    ''' shown, so Load goes on even if filling fails.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(Me.cmbHoc_ky)
            Add_Namhoc(Me.cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs after DataSource is set, because it looks up grid columns by the DataTable's column
    ''' names. It hides every data column, then shows only those it gives headers. Identical text in
    ''' neighbouring fixed cells merges: STT in rows 0-2 becomes one tall cell, Phan_loai_hoc_tap in
    ''' row 0 spans all ranking columns, and row 1 joins each count/percent pair under its ranking
    ''' name.
    ''' </summary>
    Private Sub FormatFlexGrid_ThongKeXepLoai(ByVal clsDiemCore As GarviLin.MarkCore.Business.DiemThongke, ByVal dtThongKe As DataTable)
        fgKetQuaThongKe.AllowMergingFixed = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        ' Three header rows, so data starts at row index 3.
        fgKetQuaThongKe.Cols.Fixed = 1
        fgKetQuaThongKe.Rows.Fixed = 3
        fgKetQuaThongKe.Rows.DefaultSize = 20
        'Trộn ô
        fgKetQuaThongKe.Rows(0).AllowMerging = True
        fgKetQuaThongKe.Rows(1).AllowMerging = True
        fgKetQuaThongKe.Rows(2).AllowMerging = True
        fgKetQuaThongKe.Cols(0).Width = 30
        ' Also sets the fixed and normal cell styles and the default row height.
        Format_fix_region(fgKetQuaThongKe)
        Dim i As Integer
        'Không hiện các cột số liệu trong flexgrid
        For i = 0 To dtThongKe.Columns.Count - 1
            fgKetQuaThongKe.Cols(dtThongKe.Columns(i).ColumnName.ToString).Visible = False
        Next
        ' The same text in all three fixed rows lets them merge into one cell.
        fgKetQuaThongKe(0, 0) = My.Resources.STT
        fgKetQuaThongKe(1, 0) = My.Resources.STT
        fgKetQuaThongKe(2, 0) = My.Resources.STT
        fgKetQuaThongKe.Cols(0).Width = 40
        fgKetQuaThongKe.Cols(0).AllowMerging = True
        ' Numbers rows from 1: row index 3 gets 1, row index 4 gets 2.
        For i = fgKetQuaThongKe.Rows.Fixed To fgKetQuaThongKe.Rows.Count - 1
            fgKetQuaThongKe(i, 0) = i - fgKetQuaThongKe.Rows.Fixed + 1
        Next
        ' The header takes the grouping combo's text, so it names whichever grouping was queried.
        ' Index 0 gets a 150 width, any other grouping 400.
        fgKetQuaThongKe(0, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe(1, "Ten_lop") = cmbNhomTheo.Text
        fgKetQuaThongKe(2, "Ten_lop") = cmbNhomTheo.Text
        If cmbNhomTheo.SelectedIndex = 0 Then
            fgKetQuaThongKe.Cols("Ten_lop").Width = 150
        Else
            fgKetQuaThongKe.Cols("Ten_lop").Width = 400
        End If
        fgKetQuaThongKe.Cols.Item("Ten_lop").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Ten_lop").Visible = True
        'Số lượng Sinh viên hiển thị
        fgKetQuaThongKe(0, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe(1, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe(2, "Tong_so_sv") = My.Resources.Tong_so
        fgKetQuaThongKe.Cols("Tong_so_sv").Width = 50
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").TextAlign = TextAlignEnum.CenterCenter
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Tong_so_sv").Visible = True


        ' Index 1 uses the XepLoaiHocTap list, any other index the 10-point list, matching the
        ' scale index passed to the query. Ranking i maps to columns with suffix i+1: i = 0 gives
        ' Tong_so_sv_XL1 and Tong_pt_sv_XL1. The table is expected to hold one such pair for each
        ' ranking in the chosen list.
        If cmbThangDiem.SelectedIndex = 1 Then
            For i = 0 To clsDiemCore.XepLoaiHocTap.Count - 1
                'Tạo Header cho cột
                fgKetQuaThongKe(0, "Tong_so_sv_XL" & (i + 1).ToString) = My.Resources.Phan_loai_hoc_tap
                ' Putting the ranking label in row 1 of both columns merges the pair under it,
                ' while row 2 tells the count apart from the percent.
                fgKetQuaThongKe(1, "Tong_so_sv_XL" & (i + 1).ToString) = clsDiemCore.XepLoaiHocTap.XepLoaiHocTapChiTiet(i).Xep_loai
                fgKetQuaThongKe(2, "Tong_so_sv_XL" & (i + 1).ToString) = My.Resources.So_luong
                fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i + 1).ToString).Width = 65
                fgKetQuaThongKe.Cols.Item("Tong_so_sv_XL" & (i + 1).ToString).TextAlign = TextAlignEnum.CenterCenter
                fgKetQuaThongKe.Cols.Item("Tong_so_sv_XL" & (i + 1).ToString).Visible = True
                'Tạo Header cho cột phần trăm
                fgKetQuaThongKe(0, "Tong_pt_sv_XL" & (i + 1).ToString) = My.Resources.Phan_loai_hoc_tap
                fgKetQuaThongKe(1, "Tong_pt_sv_XL" & (i + 1).ToString) = clsDiemCore.XepLoaiHocTap.XepLoaiHocTapChiTiet(i).Xep_loai
                fgKetQuaThongKe(2, "Tong_pt_sv_XL" & (i + 1).ToString) = "%"
                fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i + 1).ToString).Width = 50
                fgKetQuaThongKe.Cols.Item("Tong_pt_sv_XL" & (i + 1).ToString).TextAlign = TextAlignEnum.CenterCenter
                fgKetQuaThongKe.Cols.Item("Tong_pt_sv_XL" & (i + 1).ToString).Visible = True
            Next
        Else
            ' Same layout as the branch above, driven by the 10-point ranking list.
            For i = 0 To clsDiemCore.Xeploaihoctap_thangdiem10.Count - 1
                'Tạo Header cho cột
                fgKetQuaThongKe(0, "Tong_so_sv_XL" & (i + 1).ToString) = My.Resources.Phan_loai_hoc_tap
                fgKetQuaThongKe(1, "Tong_so_sv_XL" & (i + 1).ToString) = clsDiemCore.Xeploaihoctap_thangdiem10.XepLoaiHocTapChiTiet(i).Xep_loai
                fgKetQuaThongKe(2, "Tong_so_sv_XL" & (i + 1).ToString) = My.Resources.So_luong
                fgKetQuaThongKe.Cols("Tong_so_sv_XL" & (i + 1).ToString).Width = 65
                fgKetQuaThongKe.Cols.Item("Tong_so_sv_XL" & (i + 1).ToString).TextAlign = TextAlignEnum.CenterCenter
                fgKetQuaThongKe.Cols.Item("Tong_so_sv_XL" & (i + 1).ToString).Visible = True
                'Tạo Header cho cột phần trăm
                fgKetQuaThongKe(0, "Tong_pt_sv_XL" & (i + 1).ToString) = My.Resources.Phan_loai_hoc_tap
                fgKetQuaThongKe(1, "Tong_pt_sv_XL" & (i + 1).ToString) = clsDiemCore.Xeploaihoctap_thangdiem10.XepLoaiHocTapChiTiet(i).Xep_loai
                fgKetQuaThongKe(2, "Tong_pt_sv_XL" & (i + 1).ToString) = "%"
                fgKetQuaThongKe.Cols("Tong_pt_sv_XL" & (i + 1).ToString).Width = 50
                fgKetQuaThongKe.Cols.Item("Tong_pt_sv_XL" & (i + 1).ToString).TextAlign = TextAlignEnum.CenterCenter
                fgKetQuaThongKe.Cols.Item("Tong_pt_sv_XL" & (i + 1).ToString).Visible = True
            Next
        End If


        'Thông tin ngày tổng hợp điểm
        fgKetQuaThongKe(0, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe(1, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe(2, "Ngay_tong_hop") = "Ngày tổng hợp điểm"
        fgKetQuaThongKe.Cols("Ngay_tong_hop").Width = 80
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").Visible = True
        fgKetQuaThongKe.Cols.Item("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter


        'Ghi chu
        fgKetQuaThongKe(0, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe(1, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe(2, "Ghi_chu") = My.Resources.Ghi_chu
        fgKetQuaThongKe.Cols("Ghi_chu").Width = 100
        fgKetQuaThongKe.Cols.Item("Ghi_chu").AllowMerging = True
        fgKetQuaThongKe.Cols.Item("Ghi_chu").Visible = True

    End Sub

    ''' <summary>
    ''' Clears old series, then adds one series per ranking of the chosen scale. Each series takes
    ''' its Tong_pt_sv_XL(i+1) percentage from every row of mdvLop, in view order; for example, 3
    ''' rows and 5 rankings give 5 series of 3 points. X and Y are paired by position, so xNameChart
    ''' is expected to hold one label per row of mdvLop.
    ''' </summary>
    Private Sub FormatChart_ThongKeXepLoai(ByVal clsDiemCore As GarviLin.MarkCore.Business.DiemThongke)
        C1Chart1.ChartGroups(0).ChartData.SeriesList.Clear()
        If cmbThangDiem.SelectedIndex = 1 Then ' thang diem 4
            For i As Integer = 0 To clsDiemCore.XepLoaiHocTap.Count - 1 'Duyet qua so series cua chart
                Dim Y_Data_List As New List(Of Double)
                For k As Integer = 0 To mdvLop.Count - 1
                    ' Item returns Object and is converted to Double on Add, so each percentage
                    ' cell must hold a number; DBNull does not convert to Double.
                    Y_Data_List.Add(mdvLop(k).Item("Tong_pt_sv_XL" & (i + 1).ToString))
                Next
                With C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries
                    .Label = clsDiemCore.XepLoaiHocTap.XepLoaiHocTapChiTiet(i).Xep_loai
                    .X.CopyDataIn(clsDiemCore.xNameChart.ToArray)
                    .Y.CopyDataIn(Y_Data_List.ToArray)
                End With
            Next
        Else
            For i As Integer = 0 To clsDiemCore.Xeploaihoctap_thangdiem10.Count - 1   'Duyet qua so series cua chart
                Dim Y_Data_List As New List(Of Double)
                For k As Integer = 0 To mdvLop.Count - 1
                    Y_Data_List.Add(mdvLop(k).Item("Tong_pt_sv_XL" & (i + 1).ToString))
                Next
                With C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries
                    .Label = clsDiemCore.Xeploaihoctap_thangdiem10.XepLoaiHocTapChiTiet(i).Xep_loai
                    .X.CopyDataIn(clsDiemCore.xNameChart.ToArray)
                    .Y.CopyDataIn(Y_Data_List.ToArray)
                End With
            Next

        End If
        ' Anchors the Y axis at zero so percentages are drawn from a common base.
        C1Chart1.ChartArea.AxisY.Min = 0
        C1Chart1.Legend.Visible = True
    End Sub

    ''' <summary>
    ''' Bold 10-point centred headers on the control colour, 11-point centred cells on white, with
    ''' sandy-brown borders on both.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.DefaultSize = 25
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter

        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular)
        fg.Styles.Normal.TextAlign = TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Shared helper that registers a style named "ThiLai_Style" on the given grid: light-gray
    ''' background, gray border, red centred text. Cells then use it by that style name.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim normalFont As New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
        Dim Kq_ThiLai As CellStyle = fg.Styles.Add("ThiLai_Style")
        Kq_ThiLai.BackColor = Color.LightGray
        Kq_ThiLai.Border.Color = Color.Gray
        Kq_ThiLai.ForeColor = Color.Red
        Kq_ThiLai.Font = normalFont
        Kq_ThiLai.TextAlign = TextAlignEnum.CenterCenter
    End Sub

#End Region

    ''' <summary>
    ''' Only stores the values and calls Show, so the form opens modeless and this returns at once.
    ''' Load, raised on the first Show, copies the stored values into the combos.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_he As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, Optional ByVal KyThongKe As Integer = 0, Optional ByVal Tich_luy As Boolean = False)
        mID_he = ID_he
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKyThongKe = KyThongKe
        Me.Show()
    End Sub

#Region "Khu vuc Menu Click"
    ''' <summary>
    ''' Fills the combos first so the later index and text assignments have items to select. The
    ''' scale is picked from the QuyChe of a DiemThongke built for mID_he: credit-based or the two
    ''' listed regulations choose index 1, anything else index 0.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadComboBox()
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        clsDiemCore = New DiemThongke(mID_he)
        'Chọn thang điểm
        If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
            Me.cmbThangDiem.SelectedIndex = 1
        Else
            Me.cmbThangDiem.SelectedIndex = 0
        End If

        Me.HeKhoaKhoaLop1.cmbID_he.SelectedValue = mID_he

        ' Term number to 0-based index, so term 2 selects index 1; 0 leaves the combo untouched,
        ' as an empty year does below.
        If mHoc_ky > 0 Then Me.cmbHoc_ky.SelectedIndex = mHoc_ky - 1
        If mNam_hoc <> "" Then Me.cmbNam_hoc.Text = mNam_hoc

        Me.cmbNhomTheo.SelectedIndex = 0
        ' Changing this index raises SelectedIndexChanged, which makes the grid the visible view.
        Me.cmbHienThi.SelectedIndex = 0
        Me.cmbKyThongKe.SelectedIndex = mKyThongKe

        'Gan cac su kien in bao cao
        ThietLapHienThiBaoCao(Me.cmdPrint, Nothing)

    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2, and disposes the
    ''' brush after each paint.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gbrush As Brush
        ' fill Gradient background
        Dim gbounds As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        gbrush = New System.Drawing.Drawing2D.LinearGradientBrush(gbounds, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gbrush, 0, 0, Me.Width, Me.Height)
        gbrush.Dispose()
    End Sub
    ''' <summary>
    ''' Delete is passed to the shared combo handler, Escape closes the form, and F5 shows total,
    ''' database and processing seconds from the last DiemThongke.
    ''' </summary>
    Private Sub frmThongKeXepLoaiTheoLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then mdlCommon.HandleCombo_Delkey(Me)
        If e.KeyCode = Keys.Escape Then Me.Close()

        If e.KeyCode = Keys.F5 Then
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' A system must be chosen first. The query gets the period index, the term number (index + 1),
    ''' the year text, the class object, the grouping index and the scale index.
    ''' </summary>
    Private Sub cmdThongKe_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            If HeKhoaKhoaLop1.ID_he > 0 Then
                Me.Cursor = Cursors.WaitCursor
                clsDiemCore = New DiemThongke(HeKhoaKhoaLop1.ID_he)
                mdvLop = clsDiemCore.ThongKeXepLoaiHocTap(cmbKyThongKe.SelectedIndex, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop, cmbNhomTheo.SelectedIndex, cmbThangDiem.SelectedIndex)
                ' The titles name the period counted: items 0-1 a term, 2-3 a year, 4-6 the whole course.
                mHoc_ky = If(cmbKyThongKe.SelectedIndex < 2, cmbHoc_ky.SelectedIndex + 1, 0)
                ' The year is kept for items 0-3 and cleared for 4-6. For example, item 3 gives
                ' term 0 with the year kept, which yields the year-only title. Item 5 clears both
                ' and yields the whole-course title.
                mNam_hoc = If(cmbKyThongKe.SelectedIndex < 4, cmbNam_hoc.Text, "")
                ' Binding first creates the grid columns that FormatFlexGrid then addresses by
                ' name.
                Me.fgKetQuaThongKe.DataSource = mdvLop
                FormatFlexGrid_ThongKeXepLoai(clsDiemCore, mdvLop.Table)
                FormatChart_ThongKeXepLoai(clsDiemCore)
                Me.Cursor = Cursors.Default
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Restores the cursor on failure too; if the query threw, the grid keeps its previous
            ' data.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 shows the grid, any other index the chart; BringToFront keeps the visible one on top
    ''' where they overlap.
    ''' </summary>
    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        If cmbHienThi.SelectedIndex = 0 Then
            Me.fgKetQuaThongKe.Visible = True
            Me.fgKetQuaThongKe.BringToFront()
            Me.C1Chart1.Visible = False
        Else
            Me.fgKetQuaThongKe.Visible = False
            Me.C1Chart1.Visible = True
            Me.C1Chart1.BringToFront()
        End If

    End Sub
    ''' <summary>
    ''' One handler for four buttons: sender.Name, resolved late-bound, picks the report template.
    ''' The DataView bound to the grid is passed as the report data.
    ''' </summary>
    Private Sub cmdPrintMau1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintMau1.Click, cmdPrintMau2.Click, cmdPrintMau3.Click, cmdPrintMau4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim mReportName As String, mTitle As String, mKhoa_lop As String, subTitle As String
            Try
                ' The report name is set only for the four button names listed.
                Select Case sender.Name
                    Case "cmdPrintMau1"
                        mReportName = "ThongKeKetQuaHocTapTheoLop"
                    Case "cmdPrintMau2"
                        mReportName = "ThongKeKetQuaHocTapTheoLopMau2"
                    Case "cmdPrintMau3"
                        mReportName = "ThongKeKetQuaHocTapTheoLopMau3"
                    Case "cmdPrintMau4"
                        mReportName = "ThongKeKetQuaHocTapTheoLopMau4"
                End Select

                If Not Me.fgKetQuaThongKe.DataSource Is Nothing Then
                    Dim objData As DataView = CType(Me.fgKetQuaThongKe.DataSource, DataView)

                    ' Title rule shared with the Excel export: term and year when both are set,
                    ' year only when the term is 0, otherwise the whole course.
                    If mHoc_ky > 0 And mNam_hoc <> "" Then
                        mTitle = "THỐNG KÊ XẾP LOẠI HỌC TẬP HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
                    ElseIf mNam_hoc <> "" Then
                        mTitle = "THỐNG KÊ XẾP LOẠI HỌC TẬP NĂM HỌC " & mNam_hoc
                    Else
                        mTitle = "THỐNG KÊ XẾP LOẠI HỌC TẬP TOÀN KHÓA"
                    End If

                    ' The heading line under the title comes from HeKhoaKhoaLop1.Tieu_de, as in
                    ' the Excel export.
                    mKhoa_lop = HeKhoaKhoaLop1.Tieu_de

                    Dim frm As New frmReportView
                    frm.ShowDialog(mReportName, objData, mTitle, mKhoa_lop, subTitle, "", False)
                Else
                    Thongbao("Không có dữ liệu thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try

            ' Runs after the inner catch, so the cursor is reset even when building the report
            ' fails.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as shown, with title rows above it. The first two rows are filled only when
    ''' at least one BaoCaoTieuDe record exists, and the first record is used.
    ''' </summary>
    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            Dim exp As New ExportToExcel
            Dim clsBaoCaoTD As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim mArrayListTD As New ArrayList
            If clsBaoCaoTD.Count > 0 Then
                mArrayListTD.Add(New Xls_title("A1", "B1", clsBaoCaoTD.BaoCaoTieuDe(0).Tieu_de_ten_bo, New System.Drawing.Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                mArrayListTD.Add(New Xls_title("A2", "B2", clsBaoCaoTD.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New System.Drawing.Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            Dim mTitlePrint As String
            ' Same title rule as printing, so printed and exported titles agree for the same pass.
            If mHoc_ky > 0 And mNam_hoc <> "" Then
                mTitlePrint = "THỐNG KÊ XẾP LOẠI HỌC TẬP HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
            ElseIf mNam_hoc <> "" Then
                mTitlePrint = "THỐNG KÊ XẾP LOẠI HỌC TẬP NĂM HỌC " & mNam_hoc
            Else
                mTitlePrint = "THỐNG KÊ XẾP LOẠI HỌC TẬP TOÀN KHÓA"
            End If
            ' The title is merged across A3 to N3 at 16 points, with the heading line in row 4
            ' below it.
            mArrayListTD.Add(New Xls_title("A3", "N3", mTitlePrint, New System.Drawing.Font("Times New Roman", 16, FontStyle.Bold), Color.Black))
            mArrayListTD.Add(New Xls_title("A4", "N4", HeKhoaKhoaLop1.Tieu_de, New System.Drawing.Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            exp.ExportFromC1flexgridToExcel(fgKetQuaThongKe, mArrayListTD, 6, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception : Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

End Class
