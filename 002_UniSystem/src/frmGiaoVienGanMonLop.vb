' Lets the user tick classes in a grid and returns their ID_lop values as one comma-separated
' string through dsID_lop. On load the grid is bound to the DataView of the class list and
' cmbID_he is filled. Each combo's change handler then fills the next combo in the chain
' (cmbID_he, cmbID_khoa, cmbKhoa_hoc, cmbID_nganh, cmbID_chuyen_nganh) and rebuilds the grid's
' RowFilter from the combos above it. The _data_load flag keeps those handlers idle until loading
' finishes. Save reads the Chon column only for rows the current filter shows, then closes the
' form.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports GarviLin.BLL.Business


Public Class frmGiaoVienGanMonLop
    ''' <summary>
    ''' Stays False until Load has bound the grid and filled cmbID_he, so change events raised while
    ''' filling cannot reach a grid whose DataSource is not yet a DataView.
    ''' </summary>
    Dim _data_load As Boolean = False
    ''' <summary>
    ''' Backing field for dsID_lop; cmdSave appends to whatever it already holds.
    ''' </summary>
    Dim mdsID_lop As String = ""

    Private Sub frmVaiTroGanLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub frmVaiTroGanLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdLopAccess)

        Dim objData As New GarviLin.BLL.Business.Lop_BLL
        Dim data_view As New DataView

        ' Binding the DefaultView rather than the table lets each handler cast DataSource back to
        ' a DataView and set its RowFilter, and lets chkLopAll and cmdSave walk only the rows that
        ' filter shows.
        data_view = objData.Load_Lop_List.DefaultView

        grdLopAccess.DataSource = data_view

        Fill_Combo()

        _data_load = True ' có thể đổ sự kiện chọn thay dổi
    End Sub
    ''' <summary>
    ''' Fills the form with a vertical gradient from gBgColor1 to gBgColor2; the Using block
    ''' disposes the brush after each paint.
    ''' </summary>
    Private Sub frmVaiTroGanLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        Using b As Brush = New LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
            Dim g As Graphics = e.Graphics
            g.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim data_view As DataView
        Dim i As Integer

        Try
            data_view = CType(grdLopAccess.DataSource, DataView)

            ' Walks the filtered view, so a row ticked and then hidden by a combo change is not
            ' saved. Each ticked row adds its ID_lop and a comma, e.g. rows 3 and 7 give "3,7,".
            For i = 0 To data_view.Count - 1
                If data_view(i)("Chon") Then
                    dsID_lop = dsID_lop & data_view(i)("ID_lop").ToString & ","
                End If
            Next
            ' Drops the trailing comma, turning "3,7," into "3,7"; when the string is empty, Mid
            ' is skipped.
            If dsID_lop <> "" Then
                dsID_lop = Mid(dsID_lop, 1, Len(dsID_lop) - 1)
            End If

            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbID_chuyen_nganh with the list for the chosen cmbID_nganh and filters the grid by
    ''' all four combos above it.
    ''' </summary>
    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        Dim objData As Lop_BLL
        Dim data_view, data_view_lop As DataView
        Dim category As DataTable
        Dim rowFilterString As String

        Try
            If Not _data_load Then
                Exit Sub
            End If
            objData = New Lop_BLL

            ' Chuyên ngành
            data_view = objData.Load_DanhMucChuyenNganh_List(CInt(cmbID_nganh.SelectedValue)).DefaultView

            ' load toàn bộ lớp theo chuyên ngành chọn
            rowFilterString = "1=1"
            ' "1=1" is always true, so every test below can prefix " and "; a SelectedValue of 0
            ' or less adds nothing and means no limit. With cmbID_he at 2, cmbID_khoa at 5 and the
            ' rest at 0, the filter is "1=1 and ID_he=2 and ID_khoa=5".
            If cmbID_he.SelectedValue > 0 Then rowFilterString += " and ID_he=" & cmbID_he.SelectedValue
            If cmbID_khoa.SelectedValue > 0 Then rowFilterString += " and ID_khoa=" & cmbID_khoa.SelectedValue
            If cmbKhoa_hoc.SelectedValue > 0 Then rowFilterString += " and Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            If cmbID_nganh.SelectedValue > 0 Then rowFilterString += " and ID_nganh=" & cmbID_nganh.SelectedValue

            ' Xử lý chuyên ngành
            FillCombo(cmbID_chuyen_nganh, data_view)

            data_view_lop = CType(grdLopAccess.DataSource, DataView)
            data_view_lop.RowFilter = rowFilterString

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Refills cmbID_khoa and filters only by ID_he, which replaces any filter set by the lower
    ''' combos.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Dim objData As Lop_BLL
        Dim data_view, data_view_lop As DataView
        Dim category As DataTable
        Dim rowFilterString As String

        Try
            If Not _data_load Then
                Exit Sub
            End If
            ' Unlike the other handlers, this one builds Lop_BLL with gobjUser.dsID_lop_sql before
            ' reading its Khoa table.
            objData = New Lop_BLL(gobjUser.dsID_lop_sql)

            ' Khoa
            data_view = objData.Khoa.DefaultView

            rowFilterString = "1=1"
            If cmbID_he.SelectedValue > 0 Then rowFilterString += " and ID_he=" & cmbID_he.SelectedValue

            FillCombo(cmbID_khoa, data_view)

            data_view_lop = CType(grdLopAccess.DataSource, DataView)
            data_view_lop.RowFilter = rowFilterString

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Refills cmbKhoa_hoc and filters the grid by ID_he and ID_khoa only.
    ''' </summary>
    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Dim objData As Lop_BLL
        Dim data_view, data_view_lop As DataView
        Dim category As DataTable
        Dim rowFilterString As String

        Try
            If Not _data_load Then
                Exit Sub
            End If
            objData = New Lop_BLL

            ' Khoá học
            data_view = objData.Load_DanhMucKhoaHoc_List.DefaultView

            rowFilterString = "1=1"
            If cmbID_he.SelectedValue > 0 Then rowFilterString += " and ID_he=" & cmbID_he.SelectedValue
            If cmbID_khoa.SelectedValue > 0 Then rowFilterString += " and ID_khoa=" & cmbID_khoa.SelectedValue

            FillCombo(cmbKhoa_hoc, data_view)

            data_view_lop = CType(grdLopAccess.DataSource, DataView)
            data_view_lop.RowFilter = rowFilterString

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the list for the selected cmbID_he and cmbID_khoa into cmbID_nganh, then filters the
    ''' grid by the three combos above it.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Dim objData As Lop_BLL
        Dim data_view, data_view_lop As DataView
        Dim category As DataTable
        Dim rowFilterString As String

        Try
            If Not _data_load Then
                Exit Sub
            End If
            objData = New Lop_BLL

            ' ngành
            data_view = objData.Load_DanhMucNganh_List(CInt(cmbID_he.SelectedValue), CInt(cmbID_khoa.SelectedValue)).DefaultView

            rowFilterString = "1=1"
            If cmbID_he.SelectedValue > 0 Then rowFilterString += " and ID_he=" & cmbID_he.SelectedValue
            If cmbID_khoa.SelectedValue > 0 Then rowFilterString += " and ID_khoa=" & cmbID_khoa.SelectedValue
            If cmbKhoa_hoc.SelectedValue > 0 Then rowFilterString += " and Khoa_hoc=" & cmbKhoa_hoc.SelectedValue

            FillCombo(cmbID_nganh, data_view)

            data_view_lop = CType(grdLopAccess.DataSource, DataView)
            data_view_lop.RowFilter = rowFilterString

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills only cmbID_he; the lower combos are filled as each upper one changes. Errors are shown
    ''' with Thongbao, and Load still goes on to set _data_load.
    ''' </summary>
    Private Sub Fill_Combo()
        Dim objData As Lop_BLL
        Dim category As DataTable

        Try
            objData = New Lop_BLL
            category = New DataTable
            ' Hệ
            category = objData.Load_DanhMucHeDaoTao_List
            FillCombo(cmbID_he, category)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Result of cmdSave: the comma-joined ID_lop values of the ticked rows, read by the caller
    ''' after the form closes.
    ''' </summary>
    Public Property dsID_lop() As String
        Get
            Return mdsID_lop
        End Get
        Set(ByVal Value As String)
            mdsID_lop = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets Chon on each row the current RowFilter shows; rows hidden by the filter keep their
    ''' value.
    ''' </summary>
    Private Sub chkLopAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLopAll.CheckedChanged
        Dim data_view As DataView
        Dim i As Integer

        data_view = CType(grdLopAccess.DataSource, DataView)
        For i = 0 To data_view.Count - 1
            data_view(i)("Chon") = chkLopAll.Checked
        Next

    End Sub
End Class
