Imports GarviLin.BLL.Business
''' <summary>Dashboard panel: Sắp sinh nhật.</summary>
Public Class BangDieuKhien2_1
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents GroupBox1 As New GroupBox With {.Dock = DockStyle.Fill, .Text = "Sắp sinh nhật", .ForeColor = Color.Gray}
    Friend WithEvents grdViewDanhSach As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    ''' <summary>
    ''' This control has no Load handler, so the grid stays empty until Load_dulieu_SapSinhNhat is
    ''' called.
    ''' </summary>
    Public Sub New()
        GroupBox1.Controls.Add(grdViewDanhSach)
        Me.Controls.Add(GroupBox1)
    End Sub

    ''' <summary>The staff of the user's departments whose birthday falls in the next 30 days, nearest first.</summary>
    Sub Load_dulieu_SapSinhNhat()
        Try
            ' Today's date comes from the server, with the time dropped, so the window does not
            ' depend on the local clock.
            Dim ngay_hien_tai As Date = New DanhMuc_BLL().GetDateServer().Date
            Dim dt As DataTable = New HoSoChinh_BLL().Load_HoSoChinh_List(gobjUser.ID_phong_ban_access_list)
            dt.Columns.Add("Sinh_nhat", GetType(Date))
            ' The loop walks backwards so indexes stay valid when Delete removes a row at once.
            ' Rows only marked Deleted are purged by AcceptChanges below.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If IsDBNull(dt.Rows(i)("Ngay_sinh")) Then
                    dt.Rows(i).Delete()
                    Continue For
                End If
                Dim ns As Date = CDate(dt.Rows(i)("Ngay_sinh"))
                ' The birthday falls in the current year, with the day capped to that month's
                ' length, so 29 February becomes 28 February in a non-leap year.
                Dim sn As Date = New Date(ngay_hien_tai.Year, ns.Month, Math.Min(ns.Day, Date.DaysInMonth(ngay_hien_tai.Year, ns.Month)))
                ' A birthday already past moves to next year. For example, on 20 December a birth
                ' date of 5 January becomes 5 January next year, 16 days away, and is kept.
                If sn < ngay_hien_tai Then sn = sn.AddYears(1)
                ' The window is inclusive, from today through today plus 30 days, and a birthday
                ' today is kept.
                If sn > ngay_hien_tai.AddDays(30) Then
                    dt.Rows(i).Delete()
                Else
                    dt.Rows(i)("Sinh_nhat") = sn
                End If
            Next
            dt.AcceptChanges()
            ' Sorting on the computed date, not the birth date, puts the nearest birthday first
            ' even across the year end.
            dt.DefaultView.Sort = "Sinh_nhat"
            ' Turning off auto-generation shows only the three columns defined here. Clearing
            ' first stops repeated calls from adding duplicate columns.
            grdViewDanhSach.AutoGenerateColumns = False
            grdViewDanhSach.Columns.Clear()
            grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ho_ten", .DataPropertyName = "Ho_ten", .HeaderText = "Họ và tên"})
            grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_phong_ban", .DataPropertyName = "Ten_phong_ban", .HeaderText = "Phòng ban"})
            grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Sinh_nhat", .DataPropertyName = "Sinh_nhat", .HeaderText = "Sinh nhật"})
            grdViewDanhSach.Columns("Sinh_nhat").DefaultCellStyle.Format = "dd/MM/yyyy"
            grdViewDanhSach.DataSource = dt.DefaultView
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
