Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.UniLibrary
Public Class frmReportView
    ''' <summary>
    ''' Passed with the user id to select header rows. Both display paths use the same value.
    ''' </summary>
    Dim ID_dv As String = "P1"
    Dim ReportName As String
    Dim ReportData As Object
#Region "Hiển thị báo cáo cấp 2"
    ''' <summary>
    ''' Errors reach the caller instead of a message box. A name with no stored layout returns
    ''' without showing or printing anything. Titles here are written without a Contains check, so a
    ''' non-empty title needs its field in the layout.
    ''' </summary>
    Sub ShowDialog_ReportSub(ByVal rptName_main As String, ByVal dtRpt_main As DataTable, Optional ByVal FieldReportSub1 As String = "", Optional ByVal dtRpt_sub1 As DataTable = Nothing, Optional ByVal FieldReportSub2 As String = "", Optional ByVal dtRpt_sub2 As DataTable = Nothing, Optional ByVal FieldReportSub3 As String = "", Optional ByVal dtRpt_sub3 As DataTable = Nothing, Optional ByVal FieldReportSub4 As String = "", Optional ByVal dtRpt_sub4 As DataTable = Nothing, Optional ByVal FieldReportSub5 As String = "", Optional ByVal dtRpt_sub5 As DataTable = Nothing, Optional ByVal FieldReportSub6 As String = "", Optional ByVal dtRpt_sub6 As DataTable = Nothing, Optional ByVal FieldReportSub7 As String = "", Optional ByVal dtRpt_sub7 As DataTable = Nothing, Optional ByVal FieldReportSub8 As String = "", Optional ByVal dtRpt_sub8 As DataTable = Nothing, Optional ByVal FieldReportSub9 As String = "", Optional ByVal dtRpt_sub9 As DataTable = Nothing, Optional ByVal FieldReportSub10 As String = "", Optional ByVal dtRpt_sub10 As DataTable = Nothing, Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", Optional ByVal Print As Boolean = False)
        Try
            Dim Rpt_BLL As New ReportView_BLL
            ' Header rows are looked up for ID_dv and the current user before it is known whether
            ' a layout exists.
            Dim tdBLL As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
            ' An empty result means no layout is stored under this name. Nothing compares equal to
            ' "" and takes the same path.
            Dim ReportDefine As String = Rpt_BLL.LoadReportNote(rptName_main)
            If ReportDefine <> "" Then 'Được tạo mẫu báo cáo
                Dim xmlDoc As New Xml.XmlDocument
                ' With no resolver, loading the stored text never fetches external DTDs or
                ' entities it refers to.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.LoadXml(ReportDefine)
                C1Report1.Load(xmlDoc, rptName_main) 'Load file định dạng mẫu đã được thiết kế
                ' Data and texts are set only after Load, because Load replaces the definition set
                ' before it.
                C1Report1.DataSource.Recordset = dtRpt_main 'Gán dữ liệu vào report
                If Tieu_de1 <> "" Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                If Tieu_de2 <> "" Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                If Tieu_de3 <> "" Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                If Tieu_de4 <> "" Then C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                ' Only the first header row is used. With no row the fields are blanked, so the
                ' text stored in the layout does not print.
                If tdBLL.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    ' Uses the current clock, not the report data. Day and month carry no leading
                    ' zero, so day 5 of month 3 gives "Ngày 5 tháng 3".
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", Ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                End If
                ' Each name and table pair is optional and handled on its own. A non-empty name
                ' must be a field of the main layout that carries a sub-report. The table is
                ' ignored when its name is empty.
                If FieldReportSub1 <> "" Then
                    ' The New object is replaced at once, so the recordset lands on the sub-report
                    ' object the field already holds.
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub1).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub1 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub1).Subreport = c1tmp
                    If FieldReportSub1 <> "" Then C1Report1.Fields(FieldReportSub1).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub2 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub2).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub2 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub2).Subreport = c1tmp
                    If FieldReportSub2 <> "" Then C1Report1.Fields(FieldReportSub2).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub3 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub3).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub3 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub3).Subreport = c1tmp
                    If FieldReportSub3 <> "" Then C1Report1.Fields(FieldReportSub3).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub4 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub4).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub4 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub4).Subreport = c1tmp
                    If FieldReportSub4 <> "" Then C1Report1.Fields(FieldReportSub4).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub5 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub5).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub5 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub5).Subreport = c1tmp
                    If FieldReportSub5 <> "" Then C1Report1.Fields(FieldReportSub5).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub6 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub6).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub6 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub6).Subreport = c1tmp
                    If FieldReportSub6 <> "" Then C1Report1.Fields(FieldReportSub6).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub7 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub7).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub7 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub7).Subreport = c1tmp
                    If FieldReportSub7 <> "" Then C1Report1.Fields(FieldReportSub7).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub8 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub8).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub8 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub8).Subreport = c1tmp
                    If FieldReportSub8 <> "" Then C1Report1.Fields(FieldReportSub8).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub9 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub9).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub9 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub9).Subreport = c1tmp
                    If FieldReportSub9 <> "" Then C1Report1.Fields(FieldReportSub9).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                If FieldReportSub10 <> "" Then
                    Dim c1tmp As New C1.C1Report.C1Report 'Khai báo biến c1 phụ
                    c1tmp = C1Report1.Fields(FieldReportSub10).Subreport 'Gán biến c1 phụ vào báo cáo phụ cần hiển thị
                    c1tmp.DataSource.Recordset = dtRpt_sub10 'Đưa dữ liệu vào biến c1 phu
                    C1Report1.Fields(FieldReportSub10).Subreport = c1tmp
                    If FieldReportSub10 <> "" Then C1Report1.Fields(FieldReportSub10).Subreport = c1tmp 'Gắn lại dữ liệu đã thay đổi vào C1 gốc
                End If
                ' Assigned after every field and sub-report change so the preview reflects all of
                ' them.
                C1Prev.Document = C1Report1.Document
                ' Print sends the document to the printer without opening this window.
                If Print Then
                    C1Prev.Document.Print()
                Else
                    ' This class declares its own ShowDialog without Overloads, which in Visual
                    ' Basic hides every Form.ShowDialog by name. MyBase is therefore needed to
                    ' open the window modally.
                    MyBase.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' Unlike ShowDialog, this path shows no message and leaves handling to the caller.
            Throw ex
        End Try
    End Sub

#End Region
#Region "Hiển thị báo cáo cấp 1"
    ''' <summary>
    ''' Shows a report without sub-reports. A missing layout or any error ends in a message box, not
    ''' an exception, so callers get no signal of failure. DataReport is handed to the recordset as
    ''' given.
    ''' </summary>
    Sub ShowDialog(ByVal ReportName As String, ByVal DataReport As Object, Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", Optional ByVal Print As Boolean = False)
        Try
            Dim Rpt_BLL As New ReportView_BLL
            Dim tdBLL As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)
            Dim ReportDefine As String = Rpt_BLL.LoadReportNote(ReportName)
            If ReportDefine <> "" Then 'Được tạo mẫu báo cáo
                Dim xmlDoc As New Xml.XmlDocument
                xmlDoc.XmlResolver = Nothing
                xmlDoc.LoadXml(ReportDefine)
                C1Report1.Load(xmlDoc, ReportName) 'Load file định dạng mẫu đã được thiết kế
                C1Report1.DataSource.Recordset = DataReport 'Gán dữ liệu vào report
                ' Each title is written only when it is non-empty and the layout has the field, so
                ' any of the four may be absent from the layout.
                If Tieu_de1 <> "" And C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                If Tieu_de2 <> "" And C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                If Tieu_de3 <> "" And C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                If Tieu_de4 <> "" And C1Report1.Fields.Contains("Tieu_de4") Then C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                ' Same header rule as the sub-report path: the first row fills the fields, and no
                ' row blanks them.
                If tdBLL.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = tdBLL.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", Ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                Else
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = ""
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = ""
                End If
                If Print Then
                    C1Prev.Document = C1Report1.Document
                    C1Prev.Document.Print()
                Else
                    C1Prev.Document = C1Report1.Document
                    MyBase.ShowDialog()
                End If
            Else
                ' The message carries the requested name.
                Thongbao("Chưa có báo cáo " & ReportName, vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a report built elsewhere. Its name and recordset are kept so the design button can
    ''' pass them on. C1Report1 is left as it was, so the titles the button reads come from
    ''' C1Report1, not from c1r.
    ''' </summary>
    Sub ShowDialog(ByVal c1r As C1.C1Report.C1Report)
        Try
            ReportName = c1r.ReportName
            ReportData = c1r.DataSource.Recordset
            C1Prev.Document = c1r.Document
            MyBase.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' A title whose field is missing stays Nothing when passed on to the designer.
    ''' </summary>
    Private Sub btnDesignReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesignReport.Click
        Dim Frm As New frmReportDesigner
        Dim Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4 As String
        If C1Report1.Fields.Contains("Tieu_de1") Then Tieu_de1 = C1Report1.Fields("Tieu_de1").Text
        If C1Report1.Fields.Contains("Tieu_de2") Then Tieu_de2 = C1Report1.Fields("Tieu_de2").Text
        If C1Report1.Fields.Contains("Tieu_de3") Then Tieu_de3 = C1Report1.Fields("Tieu_de3").Text
        If C1Report1.Fields.Contains("Tieu_de4") Then Tieu_de4 = C1Report1.Fields("Tieu_de4").Text
        ' In Visual Basic a String that is Nothing equals "", so this fallback also runs when
        ' neither ShowDialog(c1r) nor an earlier click has set the field.
        If ReportName = "" Then
            ' The ShowDialog overload taking a name binds its parameter, not this field. After
            ' that path the name is taken from the loaded document instead.
            ReportName = C1Report1.Document.DocumentName
            ReportData = C1Report1.DataSource.Recordset
        End If
        Frm.ShowDialog(ReportName, ReportData, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
    End Sub
#End Region
End Class
