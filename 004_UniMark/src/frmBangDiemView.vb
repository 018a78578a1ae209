' Shows one student's grade sheet in a modal window. Callers pass the filters through the
' ShowDialog overload, which stores them in fields before opening the form. The Load handler then
' hands those fields to the BangDiemSinhVien control to fill its grid. The Excel button exports
' that grid, and the form paints its own gradient background.
Imports C1.C1Report
Imports C1.C1Excel
Imports GarviLin.UniLibrary
Imports GarviLin.Common.Constants
Public Class frmBangDiemView
    Dim mID_sv As Integer
    Dim mID_dt As Integer
    Dim mHoc_ky As Integer
    Dim mID_he As Integer
    Dim mLoai_bang_diem As Integer = 0
    Dim mNam_hoc As String
    ''' <summary>
    ''' Hiển thị bảng điểm của 1 sinh viên trong 1 học kỳ và khóa đào tạo
    ''' </summary>
    ''' <param name="ID_sv">Mã sinh viên</param>
    ''' <param name="ID_dt">Mã đợt</param>
    ''' <param name="Hoc_ky">Mã học kỳ</param>
    Public Overloads Sub ShowDialog(ByVal ID_he As Integer, ByVal ID_sv As Integer, ByVal ID_dt As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Loai_bang_diem As Integer)
        ' The fields must be set before the base ShowDialog runs, because Load fires inside that
        ' call and reads them.
        mID_he = ID_he
        mID_sv = ID_sv
        mID_dt = ID_dt
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mLoai_bang_diem = Loai_bang_diem

        ' Calls the parameterless base ShowDialog, which blocks until the form closes.
        ShowDialog()
    End Sub
    Private Sub frmBangDiemView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The argument order differs from the overload's parameter order: ID_he comes after ID_dt
        ' here.
        BangDiemSinhVien.LoadBangDiem(mID_sv, mID_dt, mID_he, mLoai_bang_diem, mHoc_ky, mNam_hoc, 0)
    End Sub

    Private Sub frmBangDiemView_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rectangle As Rectangle = New Rectangle(0, 0, Width, Height)
        ' At 90 degrees the gradient runs from gBgColor1 at the top to gBgColor2 at the bottom,
        ' and Using disposes the brush after each paint.
        Using brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rectangle, gBgColor1, gBgColor2, 90.0F)

            e.Graphics.FillRectangle(brush, 0, 0, Width, Height)
        End Using
    End Sub

    Private Sub frmBangDiemView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The grid counts as empty when it has no DataSource, and then only a message is
            ' shown.
            If BangDiemSinhVien.grdViewDiem.DataSource IsNot Nothing Then
                Dim mExcel As New ExportToExcel
                Dim mString As String = ""

                mExcel.ExportFromDataGridViewToExcel(Me.BangDiemSinhVien.grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)
            Else
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' The reset follows the Try block, so the wait cursor is cleared even when the export
        ' throws.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
