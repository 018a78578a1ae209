' A dialog that lists retake classes for one subject, filtered by the term and school year combos,
' and hands the chosen class back through public fields. Load fills the combos first, then binds
' the grid to the table from DanhSachMonHocLai; changing either combo rebuilds that table once
' loading has finished. cmdAdd takes a typed name or the current grid row and closes with flag
' True, while cmdClose closes with flag False, so callers should read the fields only when flag is
' True.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports GarviLin.BLL.Business
Public Class frmDanhSachLopHocLai
    Public mTen_lop_hoc_lai As String = ""
    'Lưu giữ giá trị của Table ten_lop chọn tại Form này
    Public mID_lop_hoc_lai As Integer = 0
    Public mHoc_ky As Integer = 0
    Public mNam_hoc As String = ""
    ''' <summary>
    ''' Subject id passed to the retake query; it stays 0 when the parameterless constructor is
    ''' used.
    ''' </summary>
    Dim mID_mon As Integer = 0
    ''' <summary>
    ''' Stays False until Load has bound the grid, so combo change events raised while the combos
    ''' are being filled don't run the query.
    ''' </summary>
    Dim loader As Boolean = False
    ''' <summary>
    ''' True only when cmdAdd closed the form with a non-empty class name.
    ''' </summary>
    Public flag As Boolean = False
    Dim dv As DataView

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal ID_mon As Integer)
        mID_mon = ID_mon

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmDanhSachLopHocLai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Must run before DanhSachMonHocLai, which reads the combo texts.
            LoadComboBoxHocKyNamHoc()

            Call SetUpDataGridView(grdDsLopHocLai)
            dv = DanhSachMonHocLai().DefaultView
            grdDsLopHocLai.DataSource = dv
            loader = True

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub frmDanhSachLopHocLai_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'Tạo ra form màu        
        Dim rect As New Rectangle(0, 0, Width, Height)
        Using MyBrush As Brush = New _
                                System.Drawing.Drawing2D.LinearGradientBrush _
                                (rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(MyBrush, 0, 0, Width, Height)
        End Using
    End Sub

    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)


        Catch ex As System.Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Public Function DanhSachMonHocLai() As DataTable
        Try

            Dim business As New DanhSachHocLai_BLL()
            ' CInt throws if the term text is empty or not numeric.
            mHoc_ky = CInt(cmbHoc_ky.Text)
            mNam_hoc = cmbNam_hoc.Text
            Dim dtb As DataTable = business.Load_danh_sach_mon_hoc_lai_Ky(mHoc_ky, mNam_hoc, mID_mon)
            ' Adds a "Chon" column and sets it to 0 on each row, then AcceptChanges so these edits
            ' don't leave rows marked as modified.
            dtb.Columns.Add("Chon", GetType(Integer))
            For i As Integer = 0 To dtb.Rows.Count - 1
                dtb.Rows(i)("Chon") = "0"
            Next
            dtb.AcceptChanges()
            Return dtb

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Try
            grdDsLopHocLai.EndEdit()
            Dim dv As DataView = CType(grdDsLopHocLai.DataSource, DataView)
            mHoc_ky = CInt(cmbHoc_ky.Text)
            mNam_hoc = cmbNam_hoc.Text
            ' A typed name takes priority over the grid row; in that case mID_lop_hoc_lai keeps
            ' whatever value it already had.
            If txtTen_lop_hoc_lai.Text <> "" Then
                mTen_lop_hoc_lai = txtTen_lop_hoc_lai.Text.ToString
            ElseIf grdDsLopHocLai.CurrentRow IsNot Nothing AndAlso grdDsLopHocLai.CurrentRow.Index >= 0 Then
                ' The grid is bound to this view, so the grid row index maps directly to the
                ' view's row order.
                mTen_lop_hoc_lai = dv.Item(grdDsLopHocLai.CurrentRow.Index).Item("Ten_lop_hoc_lai").ToString
                ' An empty id leaves the earlier mID_lop_hoc_lai unchanged.
                If dv.Item(grdDsLopHocLai.CurrentRow.Index).Item("ID_lop_hoc_lai").ToString <> "" Then
                    mID_lop_hoc_lai = CInt(dv.Item(grdDsLopHocLai.CurrentRow.Index).Item("ID_lop_hoc_lai").ToString)
                End If
            Else
                Thongbao("Bạn chưa chọn lớp để đăng ký học lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            ' After the warning message the name is unchanged, so if it is still empty the form
            ' stays open.
            If mTen_lop_hoc_lai <> "" Then
                flag = True
                Me.Close()

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                    cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If loader Then
                dv = DanhSachMonHocLai().DefaultView
                grdDsLopHocLai.DataSource = dv
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        flag = False
        Me.Close()
    End Sub
End Class
