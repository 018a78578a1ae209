Imports GarviLin.BLL.Business

''' <summary>
''' Picks staff members for a decision of many people (rewards, discipline): the staff are listed,
''' filtered by name; the ticked ones are in NhanSuThem when the dialog closes with Chọn.
''' </summary>
Public Class frmSearchNhanSu
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtHo_ten As New TextBox With {.Dock = DockStyle.Top}
    Friend WithEvents grdViewNhanSu As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents cmdChon As New Button With {.Text = "Chọn", .Dock = DockStyle.Right}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng", .Dock = DockStyle.Right}
    ''' <summary>
    ''' Starts with no columns; the Load handler replaces it with a column-only copy of the staff
    ''' list, so the picked rows have the same columns as the listed ones.
    ''' </summary>
    Private mNhanSuThem As New DataTable
    ''' <summary>
    ''' Stays Nothing until the staff list has loaded; the filter handler relies on that check.
    ''' </summary>
    Private mdv As DataView

    Public Sub New()
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
        pnl.Controls.AddRange(New Control() {cmdChon, cmdClose})
        ' Docking runs from the last control to the first, so the button panel takes the bottom,
        ' the label the top, the name box goes under the label and the grid fills the rest.
        Me.Controls.AddRange(New Control() {grdViewNhanSu, txtHo_ten, New Label With {.Text = "Họ và tên", .Dock = DockStyle.Top}, pnl})
        Me.Name = "frmSearchNhanSu"
        Me.Text = "Chọn nhân sự"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(760, 480)
    End Sub

    ''' <summary>The staff ticked (ID_can_bo, Ma_can_bo, Ho_ten, Ngay_sinh, Gioi_tinh, Ten_phong_ban ...); empty when none.</summary>
    Public ReadOnly Property NhanSuThem() As DataTable
        Get
            Return mNhanSuThem
        End Get
    End Property

    Private Sub frmSearchNhanSu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Loads only the staff of the departments in the signed-in user's access list.
            Dim dt As DataTable = New HoSoChinh_BLL().Load_HoSoChinh_List(gobjUser.ID_phong_ban_access_list)
            ' Unlocks the Chon column so that ticks made in the grid can be written into the rows;
            ' if the column is missing, the error ends the load in the Catch.
            dt.Columns("Chon").ReadOnly = False
            ' Clone copies the columns but no rows, which lets ImportRow later take rows of the
            ' same shape.
            mNhanSuThem = dt.Clone()
            mdv = dt.DefaultView
            grdViewNhanSu.AutoGenerateColumns = False
            ' Ticks are stored as 1 and 0, which is why the Chọn handler accepts both "1" and
            ' "True".
            grdViewNhanSu.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Chon", .DataPropertyName = "Chon", .HeaderText = "Chọn", .TrueValue = 1, .FalseValue = 0})
            For Each c As String() In New String()() {New String() {"Ma_can_bo", "Mã cán bộ"}, New String() {"Ho_ten", "Họ và tên"}, New String() {"Ten_phong_ban", "Phòng ban"}}
                grdViewNhanSu.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c(0), .DataPropertyName = c(0), .HeaderText = c(1), .ReadOnly = True})
            Next
            grdViewNhanSu.DataSource = mdv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtHo_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        If mdv Is Nothing Then Exit Sub
        ' A single quote is doubled so the filter text stays valid; for example, typing " an "
        ' gives Ho_ten LIKE '%an%', and empty text gives '%%', which keeps every row that has a
        ' name.
        mdv.RowFilter = "Ho_ten LIKE '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"
    End Sub

    Private Sub cmdChon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChon.Click
        ' Commits the cell still being edited, so the last tick is in its row before the rows are
        ' read.
        grdViewNhanSu.EndEdit()
        ' Clearing first means a second press of Chọn replaces the earlier choice instead of
        ' adding to it.
        mNhanSuThem.Rows.Clear()
        ' Walks the table, not the filtered view, so rows ticked earlier and now hidden by the
        ' name filter are still picked.
        For Each dr As DataRow In mdv.Table.Rows
            If dr("Chon").ToString = "1" OrElse dr("Chon").ToString = "True" Then mNhanSuThem.ImportRow(dr)
        Next
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing this way leaves NhanSuThem as it stood: empty unless Chọn ran before.
        Me.Close()
    End Sub
End Class
