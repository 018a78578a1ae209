' Modal dialog that fills a read-only grid from one of two ChuongTrinhDaoTao_BLL queries. The
' caller passes IDs through the ShowDialog overload, which stores them in fields that the Load
' handler reads to choose the query. The Paint handler draws a vertical gradient background.
Imports GarviLin.BLL.Business

Public Class frmChuongTrinhDaoTaoMonHocDongBoXemDiem
    Dim mID_mon_moi As Integer
    Dim mID_mon_cu As Integer
    Dim mID_dt As Integer
    Dim mID_mon As Integer
    ''' <summary>
    ''' The fields must be set before the base ShowDialog runs, because Load reads them when the
    ''' form first appears.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_mon_moi As Integer, ByVal ID_mon_cu As Integer, _
        Optional ByVal ID_dt As Integer = 0, Optional ByVal ID_mon As Integer = 0)
        mID_mon_moi = ID_mon_moi
        mID_mon_cu = ID_mon_cu
        mID_dt = ID_dt
        mID_mon = ID_mon
        Me.ShowDialog()
    End Sub
    Private Sub frmChuongTrinhDaoTaoMonHocDongBoXemDiem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlCommon.SetUpDataGridView(grdViewDiem)
        grdViewDiem.AutoGenerateColumns = False
        Dim dtb As DataTable
        Dim objDT As New ChuongTrinhDaoTao_BLL
        ' A positive ID_dt selects the per-program query. The default 0 falls back to the query
        ' pairing ID_mon_moi with ID_mon_cu.
        If mID_dt > 0 Then
            dtb = objDT.Diem_SinhVien_MonHoc_CTDT(mID_dt, mID_mon)
        Else
            dtb = objDT.Diem_SinhVien_TrungMonHoc(mID_mon_moi, mID_mon_cu)
        End If
        grdViewDiem.DataSource = dtb
    End Sub
    Private Sub frmChuongTrinhDaoTaoMonHocDongBoXemDiem_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gb As Drawing.Rectangle
        gb = New Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient top to bottom. The brush is disposed after each paint.
        Dim b As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(gb, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
End Class
