' Shows the students enrolled in a credit class picked in the trvLopTinChi tree, with head counts
' by gender, and prints or exports that list. Selecting a tree node copies its values into the
' form's fields, creates the DanhSachLopTinChi_BLL held in clsLopTC and binds the fetched table's
' DefaultView to the grid. The sort combo, the class print and the Excel handlers then work on
' that bound view, while the module-wide and practicum prints call clsLopTC again. The print,
' export and selection handlers catch exceptions and show the message through Thongbao.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports System.Data.SqlClient
Imports System.Data
Imports GarviLin.Entity.Personnel
Imports GarviLin.BLL.Personnel
Imports GarviLin.Entity
Public Class frmDanhSachSinhVienLopTinChi
    Dim Loader As Boolean = False
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mLan_thi As Integer = 1
    Private mID_mon_tc As Integer = 0
    Private mID_lop_tc As Integer = 0
    Private mID_mon As Integer = 0
    Private mTen_mon As String = ""
    Private mSo_tc As Integer = 0
    Private mTen_lop_tc As String = ""
    Private mPhong_hoc As String = ""
    ''' <summary>
    ''' Created only in trvLopTinChi_Select, and only for a node with a positive ID_mon_tc. The
    ''' module-wide and practicum print handlers call it, so such a selection must come first;
    ''' otherwise the call fails and their Catch shows the message.
    ''' </summary>
    Private clsLopTC As DanhSachLopTinChi_BLL
    Private Sub frmDanhSachSinhVienLopTinChi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsThamSo As New ThamSoHeThong_BLL
        Dim Don_vi_su_dung As String
        ' Reads a system parameter. Unless it equals the literal below, three practicum print
        ' buttons are hidden, while cmdPrintThucTapBangDiem stays visible either way.
        Don_vi_su_dung = clsThamSo.Doc_tham_so("Don_vi_su_dung")
        If Don_vi_su_dung <> "PELVILIO" Then
            Me.cmdPrintThucTapTheoKhoa.Visible = False
            Me.cmdPrintThucTapTheoTruong.Visible = False
            Me.cmdPrintThucTapTheoDoan.Visible = False

        End If
        Call SetUpDataGridView(grdViewDanhSachSinhVien)
        grdViewDanhSachSinhVien.ReadOnly = True
        ' Setting the index can raise cmbOrder_SelectedIndexChanged before any data is bound,
        ' which is why that handler tests the view for Nothing.
        cmbOrder.SelectedIndex = 0
    End Sub

    Private Sub frmDanhSachSinhVienLopTinChi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brush As Brush
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' At 90 degrees the gradient runs top to bottom between the two shared colours. A new
        ' brush is made on every paint and disposed right after filling, so no GDI handle is kept
        ' between paints.
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        Dim graph As Graphics = e.Graphics
        graph.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub trvLopTinChi_Select() Handles trvLopTinChi.TreeNodeSelected_
        Me.Cursor = Cursors.WaitCursor
        Try
            mHoc_ky = trvLopTinChi.Hoc_ky
            mNam_hoc = trvLopTinChi.Nam_hoc
            mID_mon_tc = trvLopTinChi.ID_mon_tc
            mID_lop_tc = trvLopTinChi.ID_lop_tc
            mTen_mon = trvLopTinChi.Ten_mon
            mTen_lop_tc = trvLopTinChi.Ten_lop_tc
            mSo_tc = trvLopTinChi.So_tin_chi
            mPhong_hoc = trvLopTinChi.Phong_hoc
            ' Only a node with a positive ID_mon_tc loads data. For other nodes the fields above
            ' still change, but the grid keeps the list it showed before.
            If mID_mon_tc > 0 Then
                Dim ID_don_vi As String
                Dim filter As String
                Dim Nam As Integer
                Dim Nu As Integer
                ID_don_vi = gobjUser.ID_dv
                filter = ""
                clsLopTC = New DanhSachLopTinChi_BLL
                Dim dt As DataTable
                dt = clsLopTC.Danh_sach_sinh_vien_tin_chi(mID_mon_tc, mID_lop_tc)
                ' The grid is bound to the same DefaultView that is filtered next, so it briefly
                ' shows only one gender until the 1=1 filter restores every row.
                grdViewDanhSachSinhVien.DataSource = dt.DefaultView
                Dim dv As DataView = dt.DefaultView
                ' Each count is the number of rows whose Gioi_tinh matches exactly. For example,
                ' 40 rows with 25 'Nam', 13 'Nữ' and 2 other values give txtSo_sv 40, txtNam 25
                ' and txtNu 13.
                dv.RowFilter = "Gioi_tinh = 'Nam'"
                Nam = dv.Count
                dv.RowFilter = "Gioi_tinh = 'Nữ'"
                Nu = dv.Count
                ' 1=1 holds for every row, so this clears the filter and dv.Count on the next
                ' lines is the full class size.
                dv.RowFilter = "1=1"
                ' Applies the current combo choice to the freshly loaded list. An index other than
                ' 0 or 1 leaves the view unsorted.
                Select Case cmbOrder.SelectedIndex
                    Case 0
                        dv.Sort = "Ma_sv"
                    Case 1
                        dv.Sort = "Hoten_order"
                End Select
                txtSo_sv.Text = dv.Count
                txtNam.Text = Nam
                txtNu.Text = Nu
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrintLopTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintLopTC.Click
        Try
            Dim dv As DataView
            ' The DataSource is treated as the DataView bound during selection. Before any
            ' selection it is Nothing, so reading Count throws and the Catch reports it.
            dv = grdViewDanhSachSinhVien.DataSource
            If dv.Count > 0 Then

                Dim title As String = "DANH SÁCH SINH VIÊN LỚP TÍN CHỈ"
                Dim subtitle As String = "Học phần: " & trvLopTinChi.Ten_mon & " Lớp: " & trvLopTinChi.Ten_lop_tc
                Dim rpt As frmReportView
                rpt = New frmReportView
                rpt.ShowDialog("DanhSachSinhVienNhieuLop", dv.Table, title, subtitle)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdPrintMonTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintMonTC.Click
        Try
            Dim dv As DataView
            ' The rows here are the classes of the selected module, not students. Each row
            ' supplies the ID_lop_tc and Ten_lop_tc used in the loop.
            dv = clsLopTC.DanhSachLopTinChiTheoMon(mID_mon_tc).DefaultView
            If dv.Count > 0 Then
                Dim title As String = "DANH SÁCH SINH VIÊN LỚP TÍN CHỈ"
                Dim subtitle As String
                Dim dv1 As DataView
                Dim rpt As frmReportView
                For i As Integer = 0 To dv.Count - 1
                    ' Fetches each class's students from clsLopTC instead of using the grid, so
                    ' every class of the module is printed whatever node is shown.
                    dv1 = clsLopTC.Danh_sach_sinh_vien_tin_chi(mID_mon_tc, dv.Item(i).Item("ID_lop_tc")).DefaultView
                    subtitle = "Học phần: " & trvLopTinChi.Ten_mon & " Lớp: " & dv.Item(i).Item("Ten_lop_tc").ToString
                    rpt = New frmReportView
                    ' ShowDialog is modal, so each class's report opens only after the previous
                    ' one is closed.
                    rpt.ShowDialog("DanhSachSinhVienNhieuLop", dv1, title, subtitle, , , True)
                Next
            Else
                Thongbao("Bạn chọn đến môn tín chỉ để in danh sách !")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrintThucTapTheoKhoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThucTapTheoKhoa.Click
        Try
            Dim dv As DataView
            ' Takes the IDs straight from the tree control rather than the stored fields, and has
            ' no check for a positive module ID.
            dv = clsLopTC.Danh_sach_sinh_vien_thuc_tap(trvLopTinChi.ID_mon_tc, trvLopTinChi.ID_lop_tc).DefaultView
            Dim title As String = "DANH SÁCH SINH VIÊN THỰC TẬP SƯ PHẠM ĐỢT 2 - NĂM HỌC " & trvLopTinChi.Nam_hoc
            Dim subtitle As String = "Khoa " & trvLopTinChi.Ten_khoa
            Dim rpt As frmReportView
            rpt = New frmReportView
            rpt.ShowDialog("DS thuc tap theo khoa", dv, title, subtitle)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrintThucTapTheoTruong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThucTapTheoTruong.Click
        Try
            Dim dv As DataView
            dv = clsLopTC.Danh_sach_sinh_vien_thuc_tap(trvLopTinChi.ID_mon_tc, trvLopTinChi.ID_lop_tc).DefaultView
            ' Sorting on Ten_phong groups the practicum list by that column before the report
            ' receives the view.
            dv.Sort = "Ten_phong"
            Dim title As String = "DANH SÁCH SINH VIÊN THỰC TẬP SƯ PHẠM ĐỢT 2 - NĂM HỌC " & trvLopTinChi.Nam_hoc
            Dim subtitle As String = "Khoa " & trvLopTinChi.Ten_khoa
            Dim rpt As frmReportView
            rpt = New frmReportView
            rpt.ShowDialog("DS thuc tap theo doan", dv, title, subtitle)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrintThucTapTheoDoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThucTapTheoDoan.Click
        Try
            Dim dv As DataView
            dv = clsLopTC.Danh_sach_sinh_vien_thuc_tap(trvLopTinChi.ID_mon_tc, trvLopTinChi.ID_lop_tc).DefaultView
            dv.Sort = "Ten_phong"
            ' Unlike the other practicum prints, the title carries the module name and the
            ' subtitle the school year instead of the faculty.
            Dim title As String = "BẢNG TỔNG HỢP KẾT QUẢ " & trvLopTinChi.Ten_mon.ToString
            Dim subtitle As String = "NĂM HỌC " & trvLopTinChi.Nam_hoc.ToString
            Dim rpt As frmReportView
            rpt = New frmReportView
            rpt.ShowDialog("DS thuc tap theo mon", dv, title, subtitle)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Exports the grid as currently displayed, so the order chosen in cmbOrder carries
            ' into the sheet.
            If grdViewDanhSachSinhVien.DataSource IsNot Nothing Then
                Dim objExport As New ExportToExcel

                Dim DataList As New ArrayList
                ' Three heading lines go to cells A1, A2 and A3: the fixed title, the class name
                ' and the module name, each trimmed.
                DataList.Add(New Xls_title("A1", "A1", "DANH SÁCH SINH VIÊN LỚP TÍN CHỈ", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
                DataList.Add(New Xls_title("A2", "A2", "Lớp tín chỉ: " & Me.trvLopTinChi.Ten_lop_tc.Trim, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
                DataList.Add(New Xls_title("A3", "A3", "Học phần: " & Me.trvLopTinChi.Ten_mon.Trim, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
                objExport.ExportFromDataGridViewToExcel(grdViewDanhSachSinhVien, DataList, 3, 1, "Times New Roman", 12)

            Else
                Thongbao("Chưa có dữ liệu !")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDiemDanhLopTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiemDanhLopTC.Click
        Try
            Dim dv As DataView
            dv = grdViewDanhSachSinhVien.DataSource
            If dv.Count > 0 Then
                Dim title As String = ""
                Dim subtitle As String = ""
                ' The text goes into the title only for a positive class ID. When mID_lop_tc is 0
                ' the title stays empty and the subtitle carries the module name, for example "MÔN
                ' TÍN CHỈ: " plus the upper-cased module name.
                If mID_lop_tc > 0 Then
                    title = "DANH SÁCH ĐIỂM DANH LỚP TÍN CHỈ: " & trvLopTinChi.Ten_lop_tc.ToUpper
                Else
                    subtitle = "MÔN TÍN CHỈ: " & trvLopTinChi.Ten_mon.ToUpper
                End If
                Dim rpt As frmReportView
                rpt = New frmReportView
                rpt.ShowDialog("DanhSachDiemDanhLopTinChi", dv.Table, title, subtitle)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdDiemDanhMonTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiemDanhMonTC.Click
        Try
            Dim dv As DataView
            ' Works like cmdPrintMonTC_Click: it loops over the module's classes and opens one
            ' modal attendance report per class.
            dv = clsLopTC.DanhSachLopTinChiTheoMon(mID_mon_tc).DefaultView
            If dv.Count > 0 Then
                Dim title As String = "DANH SÁCH ĐIỂM DANH LỚP TÍN CHỈ"
                Dim subtitle As String
                Dim dv1 As DataView
                Dim rpt As frmReportView
                For i As Integer = 0 To dv.Count - 1
                    dv1 = clsLopTC.Danh_sach_sinh_vien_tin_chi(mID_mon_tc, dv.Item(i).Item("ID_lop_tc")).DefaultView
                    subtitle = "Học phần: " & trvLopTinChi.Ten_mon & " Lớp: " & dv.Item(i).Item("Ten_lop_tc").ToString
                    rpt = New frmReportView
                    rpt.ShowDialog("DanhSachDiemDanhLopTinChi", dv1, title, subtitle, , , True)
                Next
            Else
                Thongbao("Bạn chọn đến môn tín chỉ để in danh sách !")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        ' During Load this is Nothing, so the sort is skipped and the reassignment below leaves
        ' the grid unbound.
        Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
        If dv IsNot Nothing Then
            Select Case cmbOrder.SelectedIndex
                Case 0
                    dv.Sort = "Ma_sv"
                Case 1
                    dv.Sort = "Hoten_order"
            End Select
        End If
        ' Reassigns the same view so the grid redraws in the new order.
        grdViewDanhSachSinhVien.DataSource = dv
    End Sub

    Private Sub cmdPrintThucTapBangDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThucTapBangDiem.Click
        Try
            Dim dv As DataView
            ' Uses the same practicum query and headings as the per-faculty print, but with a
            ' different report and no extra sort.
            dv = clsLopTC.Danh_sach_sinh_vien_thuc_tap(trvLopTinChi.ID_mon_tc, trvLopTinChi.ID_lop_tc).DefaultView
            Dim title As String = "DANH SÁCH SINH VIÊN THỰC TẬP SƯ PHẠM ĐỢT 2 - NĂM HỌC " & trvLopTinChi.Nam_hoc
            Dim subtitle As String = "Khoa " & trvLopTinChi.Ten_khoa
            Dim rpt As frmReportView
            rpt = New frmReportView
            rpt.ShowDialog("DS thuc tap theo bang diem", dv, title, subtitle)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
End Class
