' Shows and edits the system parameters of one subsystem. On load the grid is set up, the
' subsystem combo is filled with the entries allowed for the current user and group, and the
' selected subsystem's parameters are loaded into a DataTable that the grid shows through its
' default view. Choosing a group filters that view on Nhom_tham_so. Saving sends each changed
' row's value to the business layer, logs how many were saved, then reloads.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity

Public Class frmThamSoHeThong
    Dim clsTS As New ThamSoHeThong_BLL
    Dim dtThamsohethong As New DataTable
    ''' <summary>
    ''' Stays False while Load_PhanHe fills the subsystem combo, so the change events raised then do
    ''' nothing; the Load handler then runs the subsystem handler once itself.
    ''' </summary>
    Dim Loaded As Boolean = False
#Region "Private method"

    Private Sub Load_PhanHe()
        Dim objBll As New VaiTro_BLL
        FillCombo(cmbPhan_he, objBll.Load_PhanHe_List(gobjUser.UserID, gobjUser.UserGroup))
        cmbPhan_he.SelectedValue = gID_ph
    End Sub

#End Region

    Private Sub frmThamSoHeThong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpDataGridView(grdThamSoHeThong)
        Load_PhanHe()
        Loaded = True
        cmbPhan_he_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub cmbPhan_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPhan_he.SelectedIndexChanged
        Try
            If Loaded = True And Not cmbPhan_he.SelectedValue Is Nothing Then
                ' A new instance is made on each reload; cmdSave_Click uses whichever instance was
                ' made last.
                clsTS = New ThamSoHeThong_BLL
                FillCombo(cmbNhomThamso, clsTS.Load_NhomThamSoHeThong(CInt(cmbPhan_he.SelectedValue)))
                dtThamsohethong = clsTS.Load_ThamSoHeThong(CInt(cmbPhan_he.SelectedValue))
                grdThamSoHeThong.DataSource = dtThamsohethong.DefaultView
                ' Selecting the first group lets the group handler narrow the grid to that group.
                If cmbNhomThamso.Items.Count > 0 Then
                    cmbNhomThamso.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbNhomThamso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNhomThamso.SelectedIndexChanged
        Try
            If Not grdThamSoHeThong.DataSource Is Nothing Then
                Dim dv As DataView = grdThamSoHeThong.DataSource
                ' "1=1" keeps the filter valid when the group text is empty, which shows every
                ' row. Quotes are doubled for the RowFilter literal, so O'Neil becomes
                ' Nhom_tham_so='O''Neil'.
                Dim filter As String = "1=1"
                If cmbNhomThamso.Text <> "" Then filter &= " AND Nhom_tham_so='" & cmbNhomThamso.Text.Replace("'", "''") & "'"
                ' The edit of the group left is ended, so its row is Modified and saved.
                EndGridEdit(grdThamSoHeThong)
                dv.RowFilter = filter
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            'Cập nhật tham số hệ thống
            Dim Count As Integer = 0
            Dim dv As DataView = grdThamSoHeThong.DataSource
            For Each r As DataRow In dv.Table.Rows
                ' All rows of the table are walked, whatever the group filter, and only those
                ' with RowState Modified are saved.
                If r.RowState = DataRowState.Modified Then
                    clsTS.Update_ThamSoHeThong(CStr(r("ID_tham_so")), r("Gia_tri").ToString.Trim, gobjUser.UserName)
                    Count += 1
                End If
            Next
            If Count > 0 Then
                SaveLog(LoaiSuKien.Sua, "Cập nhật " & Count.ToString & " tham số hệ thống")
                ' Reloading rebuilds the table with no Modified rows, so a second save without new
                ' edits reports nothing to update.
                cmbPhan_he_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã cập nhật " & Count.ToString & " tham số hệ thống thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn hãy sửa giá trị tham số để cập nhật !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Unlike the other handlers, errors here are not shown in a message box but are passed
            ' on to the caller.
            Throw ex
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
