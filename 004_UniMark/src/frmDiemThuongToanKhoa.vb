' Shows a per-class grid of students with an editable Diem and Ly_do, and saves the changed values
' through DiemThuongToanKhoa_BLL. On load the form fills trvLop, builds fixed grid columns and
' only then sets loader, so tree selections made earlier are ignored. Choosing a node with
' ID_chuyen_nganh > 0 stores ID_lop_list in mID_lops, fetches a DataView for it and binds it, and
' KhoaDuLieu then sets each row's icon and lock state. Saving deletes, updates or inserts each
' modified row's record according to its Diem value, then reloads the grid.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business

Public Class frmDiemThuongToanKhoa
    ''' <summary>
    ''' Becomes True only as the last step of Load; trvLop_Select does nothing while it is False.
    ''' </summary>
    Dim loader As Boolean = False
    ''' <summary>
    ''' Class id list taken from trvLop.ID_lop_list; each load or save passes it to the
    ''' DiemThuongToanKhoa_BLL constructor.
    ''' </summary>
    Dim mID_lops As String = "0"
    Dim dsID_dt As String = "0"

#Region " Sub Load"
    ''' <summary>
    ''' Columns are created before loader is set, because KhoaDuLieu looks up cells by the column
    ''' names made in FormatDataView.
    ''' </summary>
    Private Sub frmDiemThuongHocTap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        trvLop.Load_TreeView()
        SetUpDataGridView(grdDanhSachSinhVien)
        FormatDataView()

        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        loader = True
    End Sub
#End Region

#Region " Paint Background"
    ''' <summary>
    ''' Fills the whole form with a gradient from gBgColor1 to gBgColor2 at a 90 degree angle, so
    ''' the colours change from top to bottom; a new brush is made on each paint and disposed at
    ''' once.
    ''' </summary>
    Private Sub frmDiemThuongHocTap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim aBrush As Brush
        Dim aRect As New Rectangle(0, 0, Me.Width, Me.Height)

        aBrush = New System.Drawing.Drawing2D.LinearGradientBrush(aRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(aBrush, 0, 0, Me.Width, Me.Height)
        aBrush.Dispose()
    End Sub
#End Region

#Region " Tạo bảng điểm tổng kết "
    ''' <summary>
    ''' Builds the columns by hand and binds each one through DataPropertyName, except imgLock,
    ''' which stays unbound and is filled by KhoaDuLieu. Columns.Clear runs first so a repeat call
    ''' does not add the columns twice. Diem and Ly_do are the only columns not marked ReadOnly.
    ''' </summary>
    Private Sub FormatDataView()
        Dim colImgLock As DataGridViewImageColumn
        Dim colLy_do, colLocked, colMa_sv, colHo_ten, colNgay_sinh, colDiem As DataGridViewTextBoxColumn
        Try
            grdDanhSachSinhVien.AllowUserToOrderColumns = False
            grdDanhSachSinhVien.Columns.Clear()

            colImgLock = New DataGridViewImageColumn
            With colImgLock
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdDanhSachSinhVien.Columns.Add(colImgLock)

            ' Kept hidden rather than left out, because KhoaDuLieu reads each row's lock flag from
            ' this cell.
            colLocked = New DataGridViewTextBoxColumn
            With colLocked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = "Locked"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .Visible = False
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdDanhSachSinhVien.Columns.Add(colLocked)

            colMa_sv = New DataGridViewTextBoxColumn
            With colMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdDanhSachSinhVien.Columns.Add(colMa_sv)

            colHo_ten = New DataGridViewTextBoxColumn
            With colHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdDanhSachSinhVien.Columns.Add(colHo_ten)

            colNgay_sinh = New DataGridViewTextBoxColumn
            With colNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 90
                ' The dd/MM/yyyy format applies only when the bound value is a date; other values
                ' show as they are.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdDanhSachSinhVien.Columns.Add(colNgay_sinh)

            ' Editable by default; KhoaDuLieu makes this cell read-only on each locked row.
            colDiem = New DataGridViewTextBoxColumn
            With colDiem
                .Name = "Diem"
                .DataPropertyName = "Diem"
                .HeaderText = "Điểm THT"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdDanhSachSinhVien.Columns.Add(colDiem)

            colLy_do = New DataGridViewTextBoxColumn
            With colLy_do
                .Name = "Ly_do"
                .DataPropertyName = "Ly_do"
                .HeaderText = "Lý do"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdDanhSachSinhVien.Columns.Add(colLy_do)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region " Khoa dữ liệu"
    ''' <summary>
    ''' Visits every grid row and picks its imgLock icon: a Locked row gets the Locked image and a
    ''' read-only Diem cell, an unlocked row with a score gets Edit, and an unlocked row without one
    ''' gets Add. Lock_diem returns True when at least one row is locked. It reads grid cells, so it
    ''' must run after the data is bound.
    ''' </summary>
    Private Sub KhoaDuLieu(ByRef Lock_diem As Boolean)
        Dim myRead, myEdit, myAdd As DataGridViewImageCell
        Try
            Lock_diem = False

            For i As Integer = 0 To grdDanhSachSinhVien.RowCount - 1
                If grdDanhSachSinhVien.Rows(i).Cells("Locked").Value = True Then
                    If Not Lock_diem Then : Lock_diem = True : End If

                    grdDanhSachSinhVien.Rows(i).Cells("Diem").ReadOnly = True
                    myRead = New DataGridViewImageCell
                    myRead.Value = My.Resources.Locked
                    myRead.ImageLayout = DataGridViewImageCellLayout.Normal
                    ' Puts the image into the row's own cell so each row can show its own icon in the
                    ' image column.
                    grdDanhSachSinhVien.Rows(i).Cells("imgLock").Value = myRead.Value
                Else
                    ' An empty score is DBNull, whose ToString gives "", so that row gets the Add
                    ' icon; a value such as 2 gives "2" and the Edit icon.
                    If Not grdDanhSachSinhVien.Rows(i).Cells("Diem").Value.ToString() = "" Then
                        myEdit = New DataGridViewImageCell
                        myEdit.Value = My.Resources.Edit
                        myEdit.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdDanhSachSinhVien.Rows(i).Cells("imgLock").Value = myEdit.Value
                    Else
                        myAdd = New DataGridViewImageCell
                        myAdd.Value = My.Resources.Add
                        myAdd.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdDanhSachSinhVien.Rows(i).Cells("imgLock").Value = myAdd.Value
                    End If
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region " Row_Filter"
    ''' <summary>
    ''' Loads the table for mID_lops, then passes the table's default view to the BLL overload that
    ''' takes a DataView and returns the view it gives back.
    ''' </summary>
    Private Function Row_filter() As System.Data.DataView
        Try
            Dim dtTable As DataTable
            Dim mDiemThuongHocTap_BLL As New DiemThuongToanKhoa_BLL(mID_lops)
            dtTable = mDiemThuongHocTap_BLL.Load_DiemThuongToanKhoa()

            Dim dvView As DataView = dtTable.DefaultView
            dvView = mDiemThuongHocTap_BLL.Load_DiemThuongToanKhoa(dvView)
            grdDanhSachSinhVien.Enabled = True

            Return dvView
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region " grdDanhSachSinhVien_CellEndEdit"
    Private Sub grdDanhSachSinhVien_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDanhSachSinhVien.CellEndEdit

    End Sub
#End Region

#Region " Load Lôp"
    ''' <summary>
    ''' Works only after Load has finished and only for nodes with ID_chuyen_nganh &gt; 0. The bound
    ''' view allows edits but no new or deleted rows, so the grid shows no blank new-row line and
    ''' rows cannot be removed.
    ''' </summary>
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        If loader = True Then
            If trvLop.ID_chuyen_nganh > 0 Then
                mID_lops = trvLop.ID_lop_list
                Dim dvLoadGrid As DataView = Load_DiemTHT()
                dvLoadGrid.AllowDelete = False
                dvLoadGrid.AllowEdit = True
                dvLoadGrid.AllowNew = False
                grdDanhSachSinhVien.DataSource = dvLoadGrid
            End If
        End If
    End Sub
#End Region

#Region " Load_DiemTHT"
    ''' <summary>
    ''' Passes the currently bound view to the BLL, binds the view it returns, and only then runs
    ''' KhoaDuLieu, because icons and read-only flags are set on grid cells that exist only after
    ''' binding.
    ''' </summary>
    Private Function Load_DiemTHT() As System.Data.DataView
        Try
            Dim dvLoadGrid As DataView = New DataView
            ' On the first selection nothing is bound yet, so this is Nothing.
            Dim dvView As DataView = CType(grdDanhSachSinhVien.DataSource, DataView)

            Dim BT_BLL As New DiemThuongToanKhoa_BLL(mID_lops)

            dvLoadGrid = BT_BLL.Load_DiemThuongToanKhoa(dvView)

            Dim Lock_diem As Boolean : Lock_diem = False
            grdDanhSachSinhVien.DataSource = dvLoadGrid
            KhoaDuLieu(Lock_diem)

            Return dvLoadGrid
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region " Cập nhập điểm"
    ''' <summary>
    ''' EndEdit comes first so a value still being typed in a cell is included in the save.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Me.grdDanhSachSinhVien.EndEdit()

            Dim dvView As New DataView
            dvView = CType(grdDanhSachSinhVien.DataSource, DataView)

            If dvView Is Nothing Then
                Thongbao(" Không có dữ liệu để lưu ! ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim _DiemTHT_BLL As New DiemThuongToanKhoa_BLL

            For i As Integer = 0 To dvView.Count - 1
                ' Only rows whose RowState is Modified are saved; unchanged rows are skipped.
                If dvView.Item(i).Row.RowState = DataRowState.Modified Then
                    ' A cleared or zero score removes the student's record: DBNull or "0" leads to
                    ' the delete, while 1.5 skips it and reaches the save branch below.
                    If IsDBNull(dvView.Item(i)("Diem")) OrElse CDbl(dvView.Item(i)("Diem").ToString) = 0 Then
                        _DiemTHT_BLL.Delete_DiemThuongToanKhoa(CInt(dvView.Item(i)("ID_sv")))
                    End If

                    ' A non-zero score updates the record when CheckExist_svDiemThuongToanKhoa
                    ' finds one and inserts it otherwise. A null Ly_do is stored as "". A Diem
                    ' that CDbl cannot convert throws, and the catch below shows the message; rows
                    ' handled before that point stay saved.
                    If Not IsDBNull(dvView.Item(i)("Diem")) AndAlso CDbl(dvView.Item(i)("Diem").ToString) <> 0 Then
                        Dim mDiemThuongHocTap As New DiemThuongToanKhoa
                        mDiemThuongHocTap.ID_sv = CInt(dvView.Item(i)("ID_sv"))
                        mDiemThuongHocTap.Diem = CDbl(dvView.Item(i)("Diem"))
                        mDiemThuongHocTap.Ly_do = dvView.Item(i)("Ly_do").ToString()
                        If _DiemTHT_BLL.CheckExist_svDiemThuongToanKhoa(mDiemThuongHocTap.ID_sv) Then
                            _DiemTHT_BLL.Update_DiemThuongToanKhoa(mDiemThuongHocTap)
                        Else
                            _DiemTHT_BLL.Insert_DiemThuongToanKhoa(mDiemThuongHocTap)
                        End If
                    End If
                End If
            Next
            Thongbao("Đã cập nhập điểm thưởng học tập ", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            ' Reloads from the BLL so the grid shows the stored values and the icons are worked
            ' out again.
            Load_DiemThuongHocTap()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Load điểm thưởng học tập"
    ''' <summary>
    ''' Binds the result of Load_DiemTHT, which already binds it and runs KhoaDuLieu, then runs
    ''' KhoaDuLieu once more. On failure it shows the full exception text rather than only the
    ''' message.
    ''' </summary>
    Private Sub Load_DiemThuongHocTap()
        Try
            grdDanhSachSinhVien.DataSource = Load_DiemTHT()

            Dim Lock_diem As Boolean : Lock_diem = False
            KhoaDuLieu(Lock_diem)
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region " DataError "
    ''' <summary>
    ''' Because a handler exists, the grid does not show its default error dialog when a cell value
    ''' cannot be converted or committed.
    ''' </summary>
    Private Sub grdDanhSachSinhVien_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDanhSachSinhVien.DataError

    End Sub
#End Region

#Region " Thoat"
    ''' <summary>
    ''' Closes the form without saving pending edits.
    ''' </summary>
    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub
#End Region

End Class
