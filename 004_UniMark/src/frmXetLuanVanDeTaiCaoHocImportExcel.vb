' Imports rows from a chosen .xlsx workbook into a grid and writes each row to the business layer
' as an update for one student, tagged with the round and year passed to ShowDialog. Opening a
' file lists its sheets in cmbChonFile. Picking a sheet loads it, resolves Ma_sv to ID_sv, drops
' rows with no code and shows the row count. Saving resolves Ma_cb to ID_cb and then updates row
' by row. The Loader flag, the stored file name and mLan_thu/mNam_hoc are shared between the
' handlers, so a file must be opened before a sheet can load.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business

Public Class frmXetLuanVanDeTaiCaoHocImportExcel

#Region "Modules Variables & Definitions"
    ''' <summary>
    ''' Gates cmbChonFile_SelectedIndexChanged: while it is False, selection changes raised during
    ''' rebinding are ignored.
    ''' </summary>
    Private Loader As Boolean = False
    Private xlsFileName As String = ""
    Private mLan_thu As Integer = 0, mNam_hoc As String = ""
    Public Import As Boolean = False
#End Region

#Region "Main Functions & Subroutines"

    ''' <summary>
    ''' Stores the round and year that cmdSave_Click passes on every update call; opening the form
    ''' with the plain ShowDialog leaves them at 0 and "".
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Lan_thu As Integer, ByVal Nam_hoc As String)
        mLan_thu = Lan_thu
        mNam_hoc = Nam_hoc
        MyBase.ShowDialog()
    End Sub

#End Region


#Region "Form Event & Control Event"

    Private Sub frmXetLuanVanDeTaiCaoHocImportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewDeTai)
        Loader = True
    End Sub

    Private Sub frmXetLuanVanDeTaiCaoHocImportExcel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim formGraphics As System.Drawing.Graphics = e.Graphics
        Dim myBrush As Brush
        ' Create rectangle.
        Dim myRectangle As New Rectangle(0, 0, Me.Width, Me.Height)

        ' Create gradient brush.
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90.0F)
        formGraphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    Private Sub frmXetLuanVanDeTaiCaoHocImportExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .Filter = "Tệp file Excel|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            Try
                Dim objFiletoObj = New GarviLin.UniLibrary.ExportToExcel
                ' Setting SelectedIndex to 0 on a workbook that returns no sheet rows throws, and
                ' the catch reports it as a message.
                Dim dt As DataTable = objFiletoObj.GetSheetNameTable(xlsFileName)
                FillCombo(cmbChonFile, dt.DefaultView, "SheetName", "SheetName1")
                ' With Loader already True, this selection change loads the first sheet straight
                ' away.
                cmbChonFile.SelectedIndex = 0
                Loader = True
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If Not Loader Then Exit Sub
        If cmbChonFile.SelectedIndex >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            If xlsFileName.Trim <> "" Then
                Try
                    ' Cleared during the reload so that events fired by rebinding the grid do not
                    ' start a second load; the catch sets it back so a failed sheet does not block
                    ' later choices.
                    Loader = False
                    grdViewDeTai.DataSource = Nothing
                    Dim objFiletoObj = New GarviLin.UniLibrary.ExportToExcel
                    Dim dtDeTai As New DataTable
                    ' The sheet name comes from the combo text, and the third argument is passed
                    ' through unchanged.
                    dtDeTai = objFiletoObj.GetDataTable(xlsFileName, cmbChonFile.Text, 3)
                    ' Rows with a blank Ma_sv are removed here, so txtSo_sv counts only rows that
                    ' carry a student code.
                    CapNhatIDSinhVien(dtDeTai)
                    grdViewDeTai.DataSource = dtDeTai.DefaultView
                    txtSo_sv.Text = dtDeTai.DefaultView.Count
                    ' Called only to warn the user; the result is ignored, and the real check
                    ' happens again on save.
                    Check_valid(dtDeTai)
                    Loader = True
                Catch ex As Exception
                    Loader = True
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim objHS As New HoSo_BLL
            Dim objDM As New DanhSach_BLL
            Dim dvData As DataView = CType(grdViewDeTai.DataSource, DataView)
            Me.Cursor = Cursors.WaitCursor
            If Not dvData Is Nothing Then

                Dim b As New QuanLyDeTaiTotNghiepCaoHoc_BLL
                Dim fStream As New System.IO.MemoryStream
                Dim sTen_de_tai, Don_vi_cong_tac, sHo_ten_huong_dan1, Hoc_ham_huong_dan1 As String
                Dim Ngay_bao_ve, Ngay_giao_de_tai As Date, ID_cb As Integer
                ' Saving stops without a message beyond the template warning when the sheet has no
                ' Ma_sv column.
                If Not Check_valid(dvData.Table) Then Exit Sub
                ' Fills ID_cb for every row and, where Ma_cb matches a staff record, replaces
                ' Ho_ten_huong_dan1 with that record's Ho_ten.
                CapNhatIDGiangVien(dvData.Table)
                ' A missing column is missing for every row, so the matching string variable stays
                ' Nothing for the whole loop.
                For i As Integer = 0 To dvData.Count - 1
                    If dvData.Table.Columns.Contains("Ten_de_tai") Then
                        sTen_de_tai = dvData.Item(i).Item("Ten_de_tai").ToString()
                    End If
                    If dvData.Table.Columns.Contains("Don_vi_cong_tac") Then
                        Don_vi_cong_tac = dvData.Item(i).Item("Don_vi_cong_tac").ToString()
                    End If
                    If dvData.Table.Columns.Contains("Ho_ten_huong_dan1") Then
                        sHo_ten_huong_dan1 = dvData.Item(i).Item("Ho_ten_huong_dan1").ToString()
                    End If
                    If dvData.Table.Columns.Contains("Hoc_ham_huong_dan1") Then
                        Hoc_ham_huong_dan1 = dvData.Item(i).Item("Hoc_ham_huong_dan1").ToString()
                    End If

                    ' Never empty here, because CapNhatIDGiangVien wrote either a matched ID or 0
                    ' into each row.
                    ID_cb = CType(dvData.Item(i).Item("ID_cb").ToString(), Integer)
                    ' Blank or unparsable dates become Nothing, which for a Date is its default
                    ' value, Date.MinValue.
                    If dvData.Table.Columns.Contains("Ngay_bao_ve") AndAlso dvData.Item(i).Item("Ngay_bao_ve").ToString() <> "" AndAlso IsDate(dvData.Item(i).Item("Ngay_bao_ve").ToString()) Then
                        Ngay_bao_ve = CType(dvData.Item(i).Item("Ngay_bao_ve").ToString(), Date)
                    Else
                        Ngay_bao_ve = Nothing
                    End If
                    If dvData.Table.Columns.Contains("Ngay_giao_de_tai") AndAlso dvData.Item(i).Item("Ngay_giao_de_tai").ToString() <> "" AndAlso IsDate(dvData.Item(i).Item("Ngay_giao_de_tai").ToString()) Then
                        Ngay_giao_de_tai = CType(dvData.Item(i).Item("Ngay_giao_de_tai").ToString(), Date)
                    Else
                        Ngay_giao_de_tai = Nothing
                    End If
                    ' Rows whose ID_sv is not above zero are skipped without notice, and the
                    ' success message below still appears.
                    If dvData.Item(i).Item("ID_sv") > 0 Then b.DanhSachLuanVan_CapNhatDeTai(dvData.Item(i).Item("ID_sv"), mLan_thu, mNam_hoc, sTen_de_tai, Don_vi_cong_tac, sHo_ten_huong_dan1, False, False, "", ID_cb, Ngay_bao_ve, Ngay_giao_de_tai, Hoc_ham_huong_dan1)
                Next
                Thongbao("Đã cập nhật đề tài thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn hãy chọn file dữ liệu danh sách học viên để cập nhật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadFile.Click
        Try
            With dlgSaveFile
                .Filter = "Tệp file Excel|*.xlsx"
                .FilterIndex = 1
                .FileName = "FileMauDeTaiTotNghiep"
            End With
            If dlgSaveFile.ShowDialog = DialogResult.OK Then
                Dim fileName As String = dlgSaveFile.FileName
                ' The template is an embedded resource; its bytes are copied unchanged to the
                ' chosen path, replacing any existing file.
                Dim fStream As New System.IO.MemoryStream(My.Resources.FileMauDeTaiTotNghiep)
                Dim objFile As System.IO.FileStream = System.IO.File.Create(fileName)
                fStream.WriteTo(objFile)
                objFile.Close()
                ' Process.Start on the file path opens it with whatever application the system
                ' associates with .xlsx.
                If Thongbao("Đã tải file mẫu thành công, bạn có muốn mở file không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then Process.Start(fileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds ID_sv if it is absent and looks each code up through GetID_SV. The loop walks backwards
    ''' so that deleting a row cannot shift the indexes still to be visited. AcceptChanges then
    ''' drops the deleted rows for good. For example, Ma_sv values "A", "", "B" leave two rows.
    ''' </summary>
    Private Sub CapNhatIDSinhVien(ByVal dtDeTai As DataTable)
        Dim objHS As New HoSo_BLL
        Dim objDMC As New DanhMuc_BLL
        Dim ID_hv As Integer = 0
        If Not dtDeTai.Columns.Contains("ID_sv") Then dtDeTai.Columns.Add("ID_sv", GetType(Integer))
        For i As Integer = dtDeTai.DefaultView.Count - 1 To 0 Step -1
            If dtDeTai.Rows(i)("Ma_sv").ToString.Trim <> "" Then
                dtDeTai.Rows(i)("ID_sv") = objHS.GetID_SV(dtDeTai.Rows(i)("Ma_sv").ToString.Trim())
            Else
                dtDeTai.Rows(i).Delete()
            End If
        Next
        dtDeTai.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Loads the staff list once and narrows it per row with RowFilter instead of querying per
    ''' code. The view's sort is cleared during the loop so that writing ID_cb or Ho_ten_huong_dan1
    ''' cannot reorder rows mid-iteration, and it is restored afterwards.
    ''' </summary>
    Private Sub CapNhatIDGiangVien(ByVal dtDeTai As DataTable)
        Dim objGV As New GiangVien_BLL
        Dim dtGV As DataView = objGV.DanhSachGiaoVienList().DefaultView
        If Not dtDeTai.Columns.Contains("ID_cb") Then dtDeTai.Columns.Add("ID_cb", GetType(Integer))
        Dim sSort As String = dtDeTai.DefaultView.Sort
        dtDeTai.DefaultView.Sort = ""
        For i As Integer = 0 To dtDeTai.DefaultView.Count - 1
            If dtDeTai.DefaultView.Item(i)("Ma_cb").ToString.Trim <> "" Then
                ' Single quotes are doubled for the filter syntax, so a code ab'c becomes
                ' Ma_cb='ab''c'; only the first match is used.
                dtGV.RowFilter = "Ma_cb='" + dtDeTai.DefaultView.Item(i)("Ma_cb").ToString.Trim.Replace("'", "''") + "'"
                If dtGV.Count > 0 Then
                    dtDeTai.DefaultView.Item(i)("ID_cb") = dtGV(0)("ID_cb")
                    dtDeTai.DefaultView.Item(i)("Ho_ten_huong_dan1") = dtGV(0)("Ho_ten").ToString
                Else
                    dtDeTai.DefaultView.Item(i)("ID_cb") = 0
                End If
            Else
                dtDeTai.DefaultView.Item(i)("ID_cb") = 0
            End If
        Next
        dtDeTai.DefaultView.Sort = sSort
    End Sub

    ''' <summary>
    ''' Substring match through LIKE with the value wrapped in %, returning the first hit's ID_tinh
    ''' as text or "0" when nothing matches. After an exception it shows the message and returns
    ''' Nothing.
    ''' </summary>
    Private Function GetID_tinh(ByVal dvDM As DataView, ByVal Ten_tinh As String) As String
        Try

            dvDM.RowFilter = "Ten_tinh LIKE '%" + Ten_tinh.Replace("'", "''") + "%'"
            If dvDM.Count > 0 Then
                Return dvDM(0)("ID_tinh").ToString
            Else
                Return "0"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the table has a Ma_sv column; after an exception it shows the message
    ''' and returns False, the Boolean default.
    ''' </summary>
    Private Function Check_valid(ByVal dt As DataTable) As Boolean
        Try
            If Not dt.Columns.Contains("Ma_sv") Then
                Thongbao("File mẫu dữ liệu không đúng, bạn hãy tài file mẫu và nhập liệu để import !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Function

#End Region
End Class
