' Manages the list of score formulas for one value of mID_he, each with a name and two formula
' texts, and lets the user add, edit, delete and test them. The form has two states: browsing,
' where the formula grid is active and the text boxes are locked, and editing, where the grid is
' locked and only Save and Cancel show. ReloadDataGridView always returns the form to browsing.
' The add and edit flags tell cmdSave_Click which business call to make. The Value* fields carry
' the current record between the grid, the text boxes and the business object.
Imports GarviLin.UniLibrary
Public Class frmCongThucTinhDiemTBCHPAdd
    ''' <summary>
    ''' Built with 0 here and rebuilt with mID_he on every ReloadDataGridView, so data calls use the
    ''' value passed to ShowDialog only after the first reload.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemCongThuc_BLL(0)
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Stays False until the form has loaded without error, so grdCong_thuc_SelectionChanged
    ''' ignores selection events raised while the grids are first bound.
    ''' </summary>
    Dim loaded As Boolean = False
    Const Header = "Danh Mục Công thức điểm"
    Const TableName = "svDiemCongThuc"
    Const FieldID = "ID_cong_thuc"
    Const FieldMa = "Cong_thuc_tinh_diem_TBCHP"
    Const FieldMa1 = "Cong_thuc_tinh_diem_TBCBP"
    Const FieldTen = "Ten_cong_thuc"

    Dim mID_he As Integer = 0

    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueMa1 As String = ""
    Dim ValueTen As String = ""

    ''' <summary>
    ''' Despite its name, this copies the Value* fields into the text boxes, the opposite of
    ''' GetValueFromUI.
    ''' </summary>
    Private Sub SetValueFromUI()
        '-----------------------------------------
        'Thiết lập hiển thị dữ liệu lên các điều khiển
        '-----------------------------------------

        txtTen_cong_thuc.Text = ValueTen
        txtCong_thuc_tinh_diem_TBCHP.Text = ValueMa
        txtCong_thuc_tinh_diem_TBCBP.Text = ValueMa1
    End Sub

    Private Sub GetValueFromUI()
        '-----------------------------------------
        'Gán giá trị lên mã và tên lên các biến của Form
        '-----------------------------------------

        ValueMa = txtCong_thuc_tinh_diem_TBCHP.Text
        ValueMa1 = txtCong_thuc_tinh_diem_TBCBP.Text
        ValueTen = txtTen_cong_thuc.Text
    End Sub

    ''' <summary>
    ''' Every empty box gets an error, and focus ends on the last empty box checked. For example,
    ''' with only the name and TBCBP boxes empty, both are marked and focus lands on the TBCBP box.
    ''' </summary>
    Private Function ValidForm() As Boolean
        '-----------------------------------------
        'Validate form khi nhập dữ liệu
        '-----------------------------------------
        Dim s As String = ""
        Dim kq As Boolean = True
        'clear error
        ErrorProvider1.Dispose()
        '-----------------------------------------
        'kiểm tra tên
        If txtTen_cong_thuc.Text = "" Then
            ErrorProvider1.SetError(txtTen_cong_thuc, "Bạn phải nhập dữ liệu!")
            txtTen_cong_thuc.Focus()
            kq = False
        End If
        If txtCong_thuc_tinh_diem_TBCHP.Text = "" Then
            ErrorProvider1.SetError(txtCong_thuc_tinh_diem_TBCHP, "Bạn phải nhập dữ liệu!")
            txtCong_thuc_tinh_diem_TBCHP.Focus()
            kq = False
        End If
        If txtCong_thuc_tinh_diem_TBCBP.Text = "" Then
            ErrorProvider1.SetError(txtCong_thuc_tinh_diem_TBCBP, "Bạn phải nhập dữ liệu!")
            txtCong_thuc_tinh_diem_TBCBP.Focus()
            kq = False
        End If

        '-----------------------------------------
        Return kq
    End Function

    ''' <summary>
    ''' True shows the browse buttons and hides Save and Cancel. False does the reverse, so only one
    ''' set is ever visible.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        '-----------------------------------------
        'cho phép ẩn hiện các nút
        '-----------------------------------------
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status

        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status

    End Sub

    Private Sub EnableTextBox(ByVal status As Boolean)
        '-----------------------------------------
        'Cho phép người dùng có thể thay đổi dữ liệu
        txtTen_cong_thuc.Enabled = status
        txtCong_thuc_tinh_diem_TBCHP.Enabled = status
        txtCong_thuc_tinh_diem_TBCBP.Enabled = status

        '-----------------------------------------
    End Sub

    ''' <summary>
    ''' Rebuilds the business object for the current mID_he, rebinds both grids and puts the form
    ''' back into browse state. It then shows the Value* fields again, which is how Cancel restores
    ''' the last selected record.
    ''' </summary>
    Private Sub ReloadDataGridView()
        '-----------------------------------------
        clsDiemCore = New GarviLin.MarkCore.Business.DiemCongThuc_BLL(mID_he)
        grdCong_thuc.DataSource = clsDiemCore.Load_DiemCongThuc()
        grdThanh_phan_diem.DataSource = clsDiemCore.Load_ThanPhanDiem_DiemCongThuc()
        VisibleCmd(True)
        EnableTextBox(False)
        grdCong_thuc.Enabled = True
        SetValueFromUI()


    End Sub

    ''' <summary>
    ''' Reads the row at the grid's current row index from the bound DataView into the Value* fields
    ''' and shows it. ValueID takes the ID text through an implicit conversion to Integer. A message
    ''' is shown and False returned only when nothing is bound.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        '-----------------------------------------
        'Kiểm tra xem có chọn bản ghi nào trên GridView hay không
        Dim dv As DataView = CType(grdCong_thuc.DataSource, DataView)
        If Not (grdCong_thuc.DataSource Is Nothing) Then
            Dim i As Integer = grdCong_thuc.CurrentCell.RowIndex

            ValueID = dv(i)(FieldID).ToString
            ValueMa = dv(i)(FieldMa).ToString
            ValueMa1 = dv(i)(FieldMa1).ToString
            ValueTen = dv(i)(FieldTen).ToString

            SetValueFromUI()

            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The duplicate check uses the name in the text box together with ValueID, not the Ma
    ''' argument. It shows the message itself, so callers only need to skip saving when it returns
    ''' True.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        '-----------------------------------------
        'kiểm tra mã đã tồn tại
        If clsDiemCore.CheckExist_svDiemCongThuc(ValueID, txtTen_cong_thuc.Text) Then
            Thongbao("Tên công thức này đã tồn tại, bạn nhập tên khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Stores the ID before the form opens, because the Load handler's reload builds the business
    ''' object from mID_he.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_he As Integer)
        mID_he = ID_he
        Me.ShowDialog()
    End Sub

    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            SetUpDataGridView(grdCong_thuc)
            SetUpDataGridView(grdThanh_phan_diem)

            ReloadDataGridView()


            VisibleCmd(True)


            ' Set last, so an exception above leaves selection changes ignored for the life of the
            ' form.
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Width, Height)
        ' Fills the whole client area with a vertical gradient (90 degrees) between the two shared
        ' colours. The brush is disposed after each paint.
        Using myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(myBrush, 0, 0, Width, Height)
        End Using
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        '-----------------------------------------
        'Bắt đầu thêm một bản ghi mới
        '-----------------------------------------
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            ' The grid is locked so a selection change cannot overwrite the boxes through
            ' CheckSelectedGridView while a new record is typed.
            grdCong_thuc.Enabled = False
            txtTen_cong_thuc.Text = ""
            txtCong_thuc_tinh_diem_TBCHP.Text = ""
            txtCong_thuc_tinh_diem_TBCBP.Text = ""

            add = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEdit.Click
        '-----------------------------------------
        'Bắt đầu sửa một bản ghi
        '-----------------------------------------
        Try
            ' Loads the selected row into the Value* fields first. cmdSave_Click compares the
            ' original name in ValueTen against the edited text.
            If Not CheckSelectedGridView() Then Return
            EnableTextBox(True)
            VisibleCmd(False)
            grdCong_thuc.Enabled = False
            edit = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        '-----------------------------------------
        'Bắt đầu xóa một bản ghi
        '-----------------------------------------
        Try
            If Not CheckSelectedGridView() Then Return
            Dim r As Integer
            ' Deletes without confirmation. A zero result leaves the grid and the form unchanged.
            r = clsDiemCore.Delete_DiemCongThuc(ValueID)
            'Kiểm tra trả về kết quả xem dữ liệu đã xóa thành công hay chưa
            If r <> 0 Then
                ReloadDataGridView()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        'Bắt đầu lưu dữ liệu
        '-----------------------------------------
        Try
            'Validate form
            If Not ValidForm() Then Return
            If add Then
                GetValueFromUI()

                ' If the name exists, add stays True and the form stays in edit state, so the user
                ' can change the name and save again.
                If Not CheckExist(ValueMa) Then
                    clsDiemCore.Insert_DiemCongThuc(ValueTen, ValueMa, ValueMa1)
                    ReloadDataGridView()
                    add = False

                End If
            ElseIf edit Then
                ' ValueTen still holds the name loaded when editing began, because GetValueFromUI
                ' has not run yet. The duplicate check only runs when the name was changed.
                ' Calling GetValueFromUI before this comparison would make the names always equal.
                If ValueTen <> txtTen_cong_thuc.Text Then
                    If Not CheckExist(txtTen_cong_thuc.Text) Then
                        GetValueFromUI()
                        clsDiemCore.Update_DiemCongThuc(ValueTen, ValueMa, ValueMa1, ValueID)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    clsDiemCore.Update_DiemCongThuc(ValueTen, ValueMa, ValueMa1, ValueID)
                    ReloadDataGridView()
                    edit = False
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    ''' <summary>
    ''' Discards typed text by reloading, which shows the Value* fields of the last selected record
    ''' again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        '-----------------------------------------
        'Hủy bỏ lệnh xóa hoặc sửa
        '-----------------------------------------
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub btnTest_cong_thuc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTest_cong_thuc.Click
        Try
            ' Each formula text is evaluated against the score-component rows currently bound in
            ' grdThanh_phan_diem. A non-empty result counts as success and an empty one as
            ' failure.
            lblKet_qua_diem_TBCHP.Text = clsDiemCore.Test_DiemCongThuc(txtCong_thuc_tinh_diem_TBCHP.Text, CType(grdThanh_phan_diem.DataSource, DataView))
            lblKet_qua_diem_TBCBP.Text = clsDiemCore.Test_DiemCongThuc(txtCong_thuc_tinh_diem_TBCBP.Text, CType(grdThanh_phan_diem.DataSource, DataView))
            If lblKet_qua_diem_TBCHP.Text <> "" Then
                lblResult_test_TBCHP.Text = "Thành công !"
            Else : lblResult_test_TBCHP.Text = "Không thành công !"
            End If
            If lblKet_qua_diem_TBCBP.Text <> "" Then
                lblResult_test_TBCBP.Text = "Thành công !"
            Else : lblResult_test_TBCBP.Text = "Không thành công !"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        '-----------------------------------------
        'đóng form
        Me.Close()
    End Sub

    Private Sub grdCong_thuc_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCong_thuc.SelectionChanged
        '-----------------------------------------
        'sự kiện khi thay đổi bản ghi trên gridview
        '-----------------------------------------
        If Not loaded OrElse grdCong_thuc.CurrentCell Is Nothing Then Exit Sub
        CheckSelectedGridView()
    End Sub
End Class
