' Shows the component, exam and practical scores for one grade record in three grids, and paints a
' vertical gradient background. The ID given to the constructor is kept in a field and read by the
' Load handler.
Imports GarviLin.BLL.Business

Public Class frmThongTinDiemChiTietSinhVienMonHoc
    Private mID_diem As Integer
    Public Sub New(ByVal ID_diem As Integer)
        MyBase.New()
        mID_diem = ID_diem
        InitializeComponent()
    End Sub

    Private Sub frmThongTinDiemChiTietSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each grid is configured before its data source is set.
        Call SetUpDataGridView(grdDiemThanhPhan)
        Call SetUpDataGridView(grdDiemThi)
        Call SetUpDataGridView(grdDiemThucHanh)

        Dim ThongTinDiemSinhVien As ThongTinDiemSinhVien_BLL = New ThongTinDiemSinhVien_BLL
        Dim dt_DiemThanhPhan As DataTable
        Dim dt_DiemThi As DataTable
        Dim dt_DiemThucHanh As DataTable
        ' All three tables are fetched with the same grade ID.
        dt_DiemThanhPhan = ThongTinDiemSinhVien.getThongTinDiemThanhPhan(mID_diem)
        dt_DiemThi = ThongTinDiemSinhVien.getThongTinDiemThi(mID_diem)
        dt_DiemThucHanh = ThongTinDiemSinhVien.getThongTinDiemThucHanh(mID_diem)

        grdDiemThanhPhan.DataSource = dt_DiemThanhPhan.DefaultView
        grdDiemThi.DataSource = dt_DiemThi.DefaultView
        grdDiemThucHanh.DataSource = dt_DiemThucHanh.DefaultView

    End Sub

    Private Sub frmBangDiemChiTietSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rClient As Rectangle
        Dim bBrush As Brush
        rClient = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom.
        bBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rClient, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(bBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every Paint, so each one is disposed here.
        bBrush.Dispose()
    End Sub


End Class
