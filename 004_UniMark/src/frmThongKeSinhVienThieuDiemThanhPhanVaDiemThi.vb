' Lists students who are missing component marks or exam marks for one course in a chosen semester
' and school year, and can export that list to Excel. Loading the form fills the semester and year
' combos and the faculty/class selector, then sets the Loader flag. After that, changing the
' semester or year reloads the course combo through Add_MonHoc. The statistics button sends
' semester, year, class and course to one of two business-layer queries and binds the result to
' the grid, which the export button then reads.
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports GarviLin.Entity.Common

Public Class frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi
    ''' <summary>
    ''' Stays False while Load fills the combos, so the SelectedIndexChanged events raised during
    ''' setup do not call Add_MonHoc before the faculty/class selector has been loaded.
    ''' </summary>
    Private Loader As Boolean = False

    Private Sub frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Tải danh sách các học kỳ

        LoadComboBox()
        ' Setting -1 raises the change event, but Loader is still False here, so the course list
        ' is not loaded yet.
        Me.cmbHoc_ky.SelectedIndex = -1
        SetUpDataGridView(Me.grdViewHocPhan)

        Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        ' Index 0 selects the missing-component-marks query in cmdThongKe_Click; any other index
        ' selects the missing-exam-marks query.
        Me.cmbThongKeTheo.SelectedIndex = 0

        'Cờ cho phép load
        Loader = True
    End Sub

    Private Sub frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees gives a vertical gradient from gBgColor1 to gBgColor2 across the
        ' whole client size.
        Using brush As Drawing.Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using

    End Sub

    Private Sub frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the year and the semester combo, so changing either one refreshes
    ''' the course list.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If Loader Then
                Add_MonHoc()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdThongKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try

            If Me.cmbID_mon.SelectedIndex >= 0 Then

                Dim bll = New ThongKeSinhVienThieuDiemThanhPhanVaDiemThi_BLL

                If (Me.cmbThongKeTheo.SelectedIndex = 0) Then
                    ' The semester is passed as its list position plus one, so the first item
                    ' gives 1 and the second gives 2. The year is passed as the combo's display
                    ' text.
                    Me.grdViewHocPhan.DataSource = bll.ThongKe_SinhVienThieuDiemThanhPhan_Load_List(Me.cmbHoc_ky.SelectedIndex + 1, Me.cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1, CInt(Me.cmbID_mon.SelectedValue)).DefaultView
                Else
                    Me.grdViewHocPhan.DataSource = bll.ThongKe_SinhVienThieuDiemThi_Load_List(Me.cmbHoc_ky.SelectedIndex + 1, Me.cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1, CInt(Me.cmbID_mon.SelectedValue)).DefaultView
                End If


                Thongbao("Đã tổng hợp xong !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn học phần để thống kê !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuatExcel.Click
        Try
            ' The grid has no DataSource until a statistic has been run successfully, so exporting
            ' before then only shows a message.
            If Me.grdViewHocPhan.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim exp As New ExportToExcel
                exp.ExportFromDataGridViewToExcel(Me.grdViewHocPhan, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#Region "Other routine"
    Private Sub LoadComboBox()
        Try
            'combo học ky
            Add_Hocky(Me.cmbHoc_ky)

            'combo năm học
            Add_Namhoc(Me.cmbNam_hoc)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Add_MonHoc()
        Try

            Dim dt As New DataTable
            Dim hocKy As Integer = CInt(Me.cmbHoc_ky.SelectedValue)
            Dim namhoc As String = Me.cmbNam_hoc.Text

            Dim bll = New ChuongTrinhDaoTao_BLL
            ' The course list depends only on the selected programme list and the current user's
            ' department, not on the semester or year read above.
            dt = bll.Load_MonHocTrongCTDT(HeKhoaKhoaLop1.ID_dt_list, gobjUser.ID_Bomon, 0)

            'Kiểm tra xem nguồn dữ liệu có khác với dataview trực tiếp truyền từ combo hay ko
            'Nếu chưa load lần nào hoặc có DV khác thì mới reload

            If (Not CompareData(dt, CType(Me.cmbID_mon.DataSource, DataView))) Then
                'Điền dữ liệu vào cmb
                FillCombo(Me.cmbID_mon, dt.DefaultView, "ID_mon", "Ten_mon")
                ' Clearing the selection after a reload makes the user pick a course again,
                ' because cmdThongKe_Click refuses to run while the index is below 0.
                Me.cmbID_mon.SelectedIndex = -1
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both sides exist, have the same row count and have the same ID_mon
    ''' values in the same order. For example, IDs 5,7 against a view holding 7,5 give False, so the
    ''' combo is refilled. On the first call the combo has no DataView, so the result is False.
    ''' </summary>
    Private Function CompareData(ByVal dt As DataTable, ByVal dv1 As DataView) As Boolean
        'Trả về đúng nếu giống nhau, sai nếu không giống
        Dim i As Integer

        If (dt Is Nothing Or dv1 Is Nothing) Then
            Return False
        End If

        If (dt.Rows.Count <> dv1.Count) Then
            Return False
        Else
            For i = 0 To dt.Rows.Count - 1
                If (dt.Rows(i)("ID_mon") <> dv1(i)("ID_mon")) Then
                    Return False
                End If
            Next
            Return True
        End If

    End Function

#End Region

    Private Sub cmbHoc_ky_SelectedIndexChanged()

    End Sub
End Class
