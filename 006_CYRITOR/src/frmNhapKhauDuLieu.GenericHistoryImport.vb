Partial Public Class frmNhapKhauDuLieu

    ''' <summary>
    ''' A sheet of the records a staff member's tab keeps, added as that tab adds them (its entity, Loai, and its
    ''' BLL's Insert): each row's cells fill the entity's fields of the same name; a field named in DanhMuc
    ''' (pairs of field and catalogue) is found by its name in that catalogue. Rows whose staff code is not
    ''' found are listed.
    ''' </summary>
    Private Sub Import_QuaTrinh(ByVal Loai As Type, ByVal oBo As Object, ByVal Insert As String, ByVal ParamArray DanhMuc As String())
        Try
            If dtSrc Is Nothing Then Exit Sub
            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")
            For Each row As DataRow In dtSrc.Rows.Cast(Of DataRow).Skip(1)
                Dim ID_can_bo As Integer = If(dtSrc.Columns.Contains("Ma_can_bo"), getID_can_bo(row("Ma_can_bo").ToString), 0)
                If ID_can_bo <= 0 Then
                    Dim drow As DataRow = dtNotImport.NewRow
                    drow.ItemArray = row.ItemArray
                    drow("Ly_do") = "Không có mã cán bộ"
                    dtNotImport.Rows.Add(drow)
                    Continue For
                End If
                Dim obj As Object = Activator.CreateInstance(Loai)
                For Each f As System.Reflection.FieldInfo In Loai.GetFields()
                    If Not dtSrc.Columns.Contains(f.Name) OrElse row(f.Name).ToString.Trim = "" Then Continue For
                    Dim i As Integer = Array.IndexOf(DanhMuc, f.Name)
                    f.SetValue(obj, If(i >= 0, Tim_Id_danh_muc(DanhMuc(i + 1), row(f.Name).ToString.Trim), CTypeDynamic(row(f.Name), f.FieldType)))
                Next
                Loai.GetField("ID_can_bo").SetValue(obj, ID_can_bo)
                If Loai.GetField("CreateUserName") IsNot Nothing Then Loai.GetField("CreateUserName").SetValue(obj, gobjUser.UserName)
                CallByName(oBo, Insert, CallType.Method, obj)
            Next
            grdView.DataSource = dtNotImport.DefaultView
            Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
