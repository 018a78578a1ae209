Imports GarviLin.BLL.Business
''' <summary>
''' The records of the students of a class list, one at a time: ArcID holds their ID_sv in list
''' order and ViTri the one shown first; Trước and Sau move through the list.
''' </summary>
Public Class frmHoSoSinhVien
    Inherits Form
    Private mArcID As ArrayList
    Private mViTri As Integer
    ''' <summary>
    ''' mTruong and mNhan are parallel: the same index pairs a data column with its caption, and
    ''' each text box is named "txt" plus the column, which is how HienThi finds it.
    ''' </summary>
    Private ReadOnly mTruong() As String = {"Ma_sv", "Ho_ten", "Ngay_sinh", "Gioi_tinh", "Ten_lop", "Ten_khoa", "Ten_he", "Khoa_hoc", "Nien_khoa", "Chuyen_nganh", "Email"}
    Private ReadOnly mNhan() As String = {My.Resources.Ma_sv, My.Resources.Ho_ten, My.Resources.Ngay_sinh, My.Resources.Gioi_tinh, My.Resources.Ten_lop, "Khoa", "Hệ", "Khoá học", "Niên khoá", "Chuyên ngành", "Email"}
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdTruoc As New ToolStripButton("Trước")
    Friend WithEvents cmdSau As New ToolStripButton("Sau")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New(ByVal ArcID As ArrayList, ByVal ViTri As Integer, ByVal ID_lop_list As String)
        mArcID = ArcID
        mViTri = ViTri
        Me.Text = "Hồ sơ sinh viên"
        Me.ClientSize = New Size(520, 380)
        cmdTruoc.Name = "cmdTruoc" : cmdSau.Name = "cmdSau" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdTruoc, cmdSau, cmdClose})
        ' Rows start at 36 to clear the toolstrip and step by 27, one per entry of mTruong.
        Dim y As Integer = 36
        For i As Integer = 0 To mTruong.Length - 1
            Dim l As New Label With {.Text = mNhan(i)}
            l.SetBounds(12, y + 3, 110, 20)
            Dim t As New TextBox With {.Name = "txt" & mTruong(i), .ReadOnly = True}
            t.SetBounds(125, y, 380, 21)
            Me.Controls.AddRange(New Control() {l, t})
            y += 27
        Next
        Me.Controls.Add(ToolStrip1)
    End Sub

    Private Sub HienThi()
        ' Button states are set before the range test, so at either end of the list the matching
        ' button is disabled, e.g. with 3 students at position 2 Sau is off.
        cmdTruoc.Enabled = mViTri > 0
        cmdSau.Enabled = mViTri < mArcID.Count - 1
        ' An out-of-range position reads nothing and leaves the previous values in the boxes.
        If mViTri < 0 Or mViTri >= mArcID.Count Then Exit Sub
        ' Each move reads the record afresh from the database by the ID_sv at the current
        ' position.
        Dim dt As DataTable = New HoSo_BLL().ThongTin_HoSo(CInt(mArcID(mViTri)))
        For Each f As String In mTruong
            Dim v As String = ""
            ' No row, a missing column or DBNull all give an empty box.
            If dt.Rows.Count > 0 AndAlso dt.Columns.Contains(f) AndAlso Not IsDBNull(dt.Rows(0)(f)) Then
                ' Dates are shown as dd/MM/yyyy; every other value uses its ToString.
                v = If(TypeOf dt.Rows(0)(f) Is Date, CDate(dt.Rows(0)(f)).ToString("dd/MM/yyyy"), dt.Rows(0)(f).ToString)
            End If
            Me.Controls("txt" & f).Text = v
        Next
    End Sub

    Private Sub frmHoSoSinhVien_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        HienThi()
    End Sub

    Private Sub cmdTruoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTruoc.Click
        mViTri -= 1
        HienThi()
    End Sub

    Private Sub cmdSau_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSau.Click
        mViTri += 1
        HienThi()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
