Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>The headings printed on the reports of the user's unit: ministry, school, signers' titles and names, place. Ghi keeps them.</summary>
Public Class frmTieuDeBaoCao
    Inherits Form
    ''' <summary>
    ''' The names of fields read and written by reflection through GetField. Each must be a public
    ''' field of BaoCaoTieuDe with exactly this name, or GetField returns Nothing and the load or
    ''' save fails. Each name also names the text box "txt" plus the field.
    ''' </summary>
    Private ReadOnly mTruong() As String = {"Tieu_de_ten_bo", "Tieu_de_Ten_truong", "Tieu_de_chuc_danh1", "Tieu_de_nguoi_ky1", "Tieu_de_chuc_danh2", "Tieu_de_nguoi_ky2",
                                            "Tieu_de_chuc_danh3", "Tieu_de_nguoi_ky3", "Tieu_de_chuc_danh4", "Tieu_de_nguoi_ky4", "Tieu_de_noi_ky"}
    ''' <summary>
    ''' The captions pair with mTruong by index, so both arrays must have the same length of eleven.
    ''' </summary>
    Private ReadOnly mNhan() As String = {"Tên bộ", "Tên trường", "Chức danh 1", "Người ký 1", "Chức danh 2", "Người ký 2", "Chức danh 3", "Người ký 3", "Chức danh 4", "Người ký 4", "Nơi ký"}
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdSave As New ToolStripButton("Ghi")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Name = "frmTieuDeBaoCao"
        Me.Text = "Thiết lập tiêu đề báo cáo"
        Me.ClientSize = New Size(520, 360)
        cmdSave.Name = "cmdSave" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdSave, cmdClose})
        ' Rows start under the ToolStrip and are 27 pixels apart. The eleventh box sits at 36 + 10
        ' × 27 = 306 and ends at 327, inside the 360-pixel client area.
        Dim y As Integer = 36
        For i As Integer = 0 To mTruong.Length - 1
            Dim l As New Label With {.Text = mNhan(i)}
            l.SetBounds(12, y + 3, 110, 20)
            Dim t As New TextBox With {.Name = "txt" & mTruong(i)}
            t.SetBounds(125, y, 380, 21)
            ' The boxes are direct children of the form, because Me.Controls("txt" & f) looks them
            ' up by name only among direct children.
            Me.Controls.AddRange(New Control() {l, t})
            y += 27
        Next
        Me.Controls.Add(ToolStrip1)
    End Sub

    Private Sub frmTieuDeBaoCao_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SetQuyenTruyCap(cmdSave)
        Dim cls As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
        ' With no stored record the boxes stay empty. Only the first record is shown.
        If cls.Count = 0 Then Exit Sub
        Dim obj As BaoCaoTieuDe = cls.BaoCaoTieuDe(0)
        For Each f As String In mTruong
            ' Copies each field of the record, through reflection, into the text box named after
            ' it.
            Me.Controls("txt" & f).Text = GetType(BaoCaoTieuDe).GetField(f).GetValue(obj).ToString
        Next
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' A fresh object gets only the unit ID and the eleven trimmed texts. A blank box is
            ' saved as an empty string. Any other member keeps its default.
            Dim obj As New BaoCaoTieuDe
            obj.ID_dv = gobjUser.ID_dv
            For Each f As String In mTruong
                GetType(BaoCaoTieuDe).GetField(f).SetValue(obj, Me.Controls("txt" & f).Text.Trim)
            Next
            Dim cls As New BaoCaoTieuDe_BLL
            cls.Update_BaoCaoTieuDe(obj)
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
