Imports GarviLin.BLL.Business
''' <summary>
''' Picks subjects: after the dialog, Thoat is False when the user chose, and MonHoc holds the
''' subjects (MonHoc) ticked.
''' </summary>
Public Class frmBoMonChonMonHoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True, so closing with the window's X button reports that nothing was chosen, just as
    ''' Đóng does.
    ''' </summary>
    Public Thoat As Boolean = True
    Public MonHoc As New ArrayList
    Friend WithEvents txtTen_mon As New TextBox
    Friend WithEvents grdMonHoc As New DataGridView
    Friend WithEvents cmdChon As New Button With {.Text = "Chọn"}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng"}

    Public Sub New()
        Text = "Chọn môn học"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(520, 420)
        Controls.Add(New Label With {.Text = "Tìm môn", .Location = New Point(12, 15), .AutoSize = True})
        txtTen_mon.SetBounds(80, 11, 250, 24)
        grdMonHoc.SetBounds(12, 45, 496, 322)
        cmdChon.SetBounds(308, 378, 95, 30)
        cmdClose.SetBounds(413, 378, 95, 30)
        Controls.AddRange(New Control() {txtTen_mon, grdMonHoc, cmdChon, cmdClose})
        SetUpDataGridView(grdMonHoc)
        grdMonHoc.AllowUserToAddRows = False
        ' The checkbox column binds to the query's Chon column, so ticks are stored in the rows
        ' themselves.
        grdMonHoc.Columns.Add(New DataGridViewCheckBoxColumn With {.DataPropertyName = "Chon", .Name = "Chon", .HeaderText = "Chọn", .Width = 50})
        grdMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Ky_hieu", .HeaderText = "Ký hiệu", .Width = 90, .ReadOnly = True})
        grdMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Ten_mon", .HeaderText = "Tên môn", .Width = 300, .ReadOnly = True})
    End Sub

    Private Sub frmBoMonChonMonHoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each subject arrives unticked (Chon false) and ordered by name. The grid is bound to the
        ' table's DefaultView so that the name filter can act on it.
        grdMonHoc.DataSource = New DanhMuc_BLL().DanhMuc_Load("SELECT FALSE AS Chon, ID_mon, Ky_hieu, Ten_mon FROM svMonHoc ORDER BY Ten_mon").DefaultView
    End Sub

    Private Sub txtTen_mon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_mon.TextChanged
        Dim dv As DataView = grdMonHoc.DataSource
        ' Quotes are doubled, and [, % and * are wrapped in brackets so they match literally. [ is
        ' escaped first so the brackets added afterwards stay intact. Typing 50% gives Ten_mon
        ' LIKE '%50[%]%'.
        dv.RowFilter = "Ten_mon LIKE '%" & txtTen_mon.Text.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]") & "%'"
    End Sub

    Private Sub cmdChon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChon.Click
        ' Commits a tick still being edited in the current cell, since otherwise the last click
        ' may not reach its row.
        grdMonHoc.EndEdit()
        MonHoc.Clear()
        ' Walks the table, not the view, so ticked subjects hidden by the current filter are still
        ' returned.
        For Each dr As DataRow In CType(grdMonHoc.DataSource, DataView).Table.Rows
            If CBool(dr("Chon")) Then
                MonHoc.Add(New GarviLin.Entity.Entity.MonHoc With {.ID_mon = CInt(dr("ID_mon")), .Ky_hieu = dr("Ky_hieu").ToString, .Ten_mon = dr("Ten_mon").ToString})
            End If
        Next
        Thoat = False
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Thoat = True
        Me.Close()
    End Sub
End Class
