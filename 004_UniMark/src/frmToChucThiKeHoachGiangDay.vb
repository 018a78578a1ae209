' Shows a modal list of exam-organization plans for one semester, school year and class list,
' loaded once through the supplied TochucThi_BLL when the form opens. The ShowDialog overload
' stores those inputs in fields before opening the form, because Load reads them. Users narrow the
' list by status, class name and subject name through RowFilter on the loaded DataView. Printing
' takes that same filtered view, and Excel export reads the grid, so both follow the current
' filter.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entities

Public Class frmToChucThiKeHoachGiangDay
    'Khai báo biến
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_lop_list As String = ""
    Private mclsTCThi As TochucThi_BLL
    Private Loader As Boolean = False
    ''' <summary>
    ''' Use this overload rather than the base ShowDialog, since Load calls the BLL through
    ''' mclsTCThi and would otherwise find it unset.
    ''' </summary>
    Public Sub ShowDialog(ByVal clsTCThi As TochucThi_BLL, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lop_list As String)
        'Khởi động biến
        mclsTCThi = clsTCThi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mID_lop_list = ID_lop_list
        MyBase.ShowDialog()
    End Sub
    Private Sub frmToChucThiKeHoachGiangDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewMonLop)
        ' The grid is bound to the table's DefaultView, so the other handlers can cast DataSource
        ' back to a DataView.
        grdViewMonLop.DataSource = mclsTCThi.Load_Danhsach_KeHoach_TochucThi(mHoc_ky, mNam_hoc, mID_lop_list).DefaultView
        ' Changing the index raises SelectedIndexChanged, which runs the filter handler and fills
        ' the initial total; index 0 adds no status condition.
        cmbHienThi.SelectedIndex = 0
    End Sub
    Private Sub frmToChucThiKeHoachGiangDay_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myBrush As Brush
        Dim myRectangle As Rectangle = New Rectangle(0, 0, Width, Height)
        ' The 90-degree angle gives a vertical gradient over the whole form, and the brush is
        ' disposed after the fill.
        myBrush = New Drawing2D.LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(myBrush, 0, 0, Width, Height)
        myBrush.Dispose()
    End Sub

    Private Sub frmToChucThiKeHoachGiangDay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this runs on every text or selection change and rebuilds the filter from
    ''' "1=1", so each optional clause can start with AND; for example, index 2 with class text A'B
    ''' gives "1=1 AND Trang_thai='Đã quá hạn' AND Ten_lop LIKE '%A''B%'".
    ''' </summary>
    Private Sub txtTen_lop_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTen_lop.TextChanged, txtTen_mon.TextChanged, cmbHienThi.SelectedIndexChanged
        Try
            If Not grdViewMonLop.DataSource Is Nothing Then
                Dim myDV As DataView = grdViewMonLop.DataSource
                Dim strExpression As String = "1=1"
                If cmbHienThi.SelectedIndex = 1 Then
                    strExpression += " AND Trang_thai='Đã tổ chức thi'"
                End If
                If cmbHienThi.SelectedIndex = 2 Then
                    strExpression += " AND Trang_thai='Đã quá hạn'"
                End If
                If cmbHienThi.SelectedIndex = 3 Then
                    strExpression += " AND Trang_thai='Chưa tổ chức thi'"
                End If
                If txtTen_lop.Text.Trim <> "" Then
                    ' Doubling single quotes keeps typed quotes inside the LIKE literal.
                    strExpression += " AND Ten_lop LIKE '%" & txtTen_lop.Text.Trim.Replace("'", "''") & "%'"
                End If
                If txtTen_mon.Text.Trim <> "" Then
                    strExpression += " AND Ten_mon LIKE'%" & txtTen_mon.Text.Trim.Replace("'", "''") & "%'"
                End If
                myDV.RowFilter = strExpression
                ' Count reflects only the rows that pass the current filter.
                txtTong_so.Text = myDV.Count.ToString
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewMonLop_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdViewMonLop.RowPrePaint
        ' Each row's pre-paint walks every row and paints overdue ones red.
        For Each R As DataGridViewRow In grdViewMonLop.Rows
            If R.Cells("Trang_thai").Value = "Đã quá hạn" Then
                R.DefaultCellStyle.BackColor = Color.Red
            End If
        Next
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim myDV As DataView = grdViewMonLop.DataSource
            Me.Cursor = Cursors.WaitCursor
            Dim Heading As String
            Heading = "KẾ HOẠCH TỔ CHỨC THI HỌC PHẦN HỌC KỲ " & mHoc_ky.ToString & " NĂM HỌC " & mNam_hoc
            Dim _fRep2 As New frmReportView
            ' The filtered view is passed, so the report holds only the rows currently shown.
            _fRep2.ShowDialog("DanhSachKeHoachToChưcThiHocPhan", myDV, Heading, "", "", "", False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdViewMonLop.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim clsExcel As New GarviLin.UniLibrary.ExportToExcel
                clsExcel.ExportFromDataGridViewToExcel(grdViewMonLop, Nothing, 1, 1, "Times New Roman", 12)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
