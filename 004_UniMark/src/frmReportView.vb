' Builds C1Report layouts, previews them, prints them or saves them as PDF. The layouts are stored
' as XML text and fetched by name through ReportView_BLL. Each entry point follows the same path:
' fetch the layout text, parse it, load the named report into the form's shared C1Report1
' component, bind data, fill title and signature fields, attach any subreports, and then give the
' document to the C1Prev preview control. Each call replaces what the previous call left in
' C1Report1 and C1Prev. mReportName, mdtData and mdtData_sub carry context from those calls to the
' design button handler.
Imports System.Windows.Forms
Imports C1.C1Report
Imports GarviLin.BLL.Business

''' <summary>
''' One preview form serves many reports, so a caller normally creates it and calls one of the
''' overloads or named methods below, not the plain parameterless ShowDialog. Every path that shows
''' the preview calls the inherited parameterless Form.ShowDialog once everything is bound, and that
''' call blocks until the user closes the window. The Load handler at the end decides whether the
''' design button is visible, and it runs when that modal call first displays the form.
''' </summary>
Public Class frmReportView
    ''' <summary>
    ''' This holds the name of the last report loaded by most entry points. btnDesignReport_Click
    ''' passes it to the designer form. ShowDialog_RFix_Print, ShowDialog_PrintAll,
    ''' ShowDialog_BangDiemBaoVe and the report-object overloads leave it untouched, so after those
    ''' calls it still holds whatever an earlier call stored.
    ''' </summary>
    Public mReportName As String = ""
    ''' <summary>
    ''' This field is declared without a type, so it holds any recordset object. Only the
    ''' ShowDialog(C1Report, Print) overload sets it. The design handler reads it only when the
    ''' form's own C1Report1 has no recordset bound, which is the case after a caller supplied a
    ''' ready-made report object.
    ''' </summary>
    Public mdtData
    ''' <summary>
    ''' This field is untyped like mdtData. Only the overload with two subreports and field names
    ''' sets it, storing the first subreport's data. The design handler passes it to the designer as
    ''' the subreport data unless the current layout has a ReportSub field whose subreport carries
    ''' its own recordset.
    ''' </summary>
    Public mdtData_sub

    ''' <summary>
    ''' This is the simplest entry point: one layout and one data object, with no subreports. Unlike
    ''' most overloads, it catches its own errors and shows the message instead of rethrowing, so
    ''' callers never see an exception from it. When Print is True the document goes straight to the
    ''' default printer once, and the preview window never opens.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ReportName As String, ByVal DataReport As Object, Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", Optional ByVal Print As Boolean = False)
        Try
            ' The header object is built from the logged-in user's unit ID and user ID, so
            ' signature and heading fields reflect that user's unit settings, not anything passed
            ' in.
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            ' An empty string here means no stored layout exists under this name. That case is
            ' handled further down by offering to import one.
            Dim rptNoiDung As String = clsReport.LoadReportNote(ReportName)
            mReportName = ReportName
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                ' Clearing the resolver stops the parser from fetching any external DTD or entity
                ' that the stored layout text refers to while it loads.
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                ' C1Report.Load with an XmlDocument picks the report whose name matches from the
                ' definition, so the layout's stored report name must equal ReportName.
                C1Report1.Load(rptDoc, ReportName)
                ' DataReport is typed as Object here, so a DataTable, a DataView or any other
                ' source the C1 data source accepts can be passed through unchanged.
                C1Report1.DataSource.Recordset = DataReport
                ' In this overload the four title fields are always written, even with empty
                ' arguments. A caller that omits Tieu_de1 therefore blanks any text the layout
                ' stored for that field. The later overloads write a title only when the argument
                ' is non-empty.
                If C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                If C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                If C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                If C1Report1.Fields.Contains("Tieu_de4") Then C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                ' Only the first header record is used. Each field is filled only if the layout
                ' declares it, so a layout may include any subset of these names without error.
                If clsTieuDeBC.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    ' The place-and-date line is built at run time from the clock. A place text of
                    ' "X" on day 5 of month 3 produces "X, ngày 5 tháng 3 năm " followed by the
                    ' current year. Day and month are not zero-padded.
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
                Else
                    ' With no header record for this user, every signature and heading field the
                    ' layout declares is set to empty, so the text stored in the layout for those
                    ' fields does not appear.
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
                ' The preview control is given the document only after every field has been
                ' written.
                C1Prev.Document = C1Report1.Document
                ' Print sends the document straight to the printer and skips the modal window.
                ' Otherwise the inherited ShowDialog blocks until the user closes the preview.
                If Print Then
                    C1Prev.Document.Print()
                Else
                    ShowDialog()
                End If
            Else
                ' On a missing layout, the user first gets a notice naming the report and is then
                ' asked whether to add the report now.
                mdlMsg.Thongbao("Không có nội dung báo cáo " & ReportName, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
                Dim _Result As Boolean = mdlMsg.Thongbao("Bạn có bổ sung báo cáo vào không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, _
                                   "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes
                ' Yes opens the import form with the report name already typed in. No still opens
                ' this form's preview, which holds whatever document C1Prev had before.
                If _Result Then
                    Dim clsReportImport As New frmReportImport
                    clsReportImport.txtTen_cao_cao.Text = ReportName
                    clsReportImport.ShowDialog()
                Else
                    ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' Any failure, including malformed layout XML or a field lookup that throws, is shown
            ' as a message, and the method returns normally.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This builds a main report whose layout already contains up to three subreport fields.
    ''' rptName_sub1 to rptName_sub3 are the names of fields inside the main layout, not stored
    ''' layout names. Each named field gets its matching data source. Copy sets how many times the
    ''' document is printed when Print is True. Errors are rethrown to the caller instead of being
    ''' shown here.
    ''' </summary>
    Public Sub InBangDiemTotNghiep(ByVal rptName_main As String, ByVal dtRpt_main As Object, _
                        ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As Object, _
                        ByVal rptName_sub2 As String, ByVal dtRpt_sub2 As Object, _
                        ByVal rptName_sub3 As String, ByVal dtRpt_sub3 As Object, _
                        Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                        Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", _
                        Optional ByVal Print As Boolean = False, Optional ByVal Copy As Integer = 1)
        Try
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim rptNoiDung As String = clsReport.LoadReportNote(rptName_main)
            mReportName = rptName_main
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                C1Report1.Load(rptDoc, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main
                ' Titles are written only when both the argument is non-empty and the field
                ' exists. An omitted title therefore keeps whatever text the layout designer
                ' stored.
                If Not Tieu_de1 = "" AndAlso C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                If Not Tieu_de2 = "" AndAlso C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                If Not Tieu_de3 = "" AndAlso C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                If Not Tieu_de4 = "" AndAlso C1Report1.Fields.Contains("Tieu_de4") Then C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                If clsTieuDeBC.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                ' Each subreport field is fed only when its name is given and the main layout
                ' actually has a field of that name. The recordset goes onto the subreport already
                ' defined inside that field; no separate sub-layout is loaded here.
                If Not rptName_sub1 = "" And C1Report1.Fields.Contains(rptName_sub1) Then C1Report1.Fields(rptName_sub1).Subreport.DataSource.Recordset = dtRpt_sub1
                If Not rptName_sub2 = "" And C1Report1.Fields.Contains(rptName_sub2) Then C1Report1.Fields(rptName_sub2).Subreport.DataSource.Recordset = dtRpt_sub2
                If Not rptName_sub3 = "" And C1Report1.Fields.Contains(rptName_sub3) Then C1Report1.Fields(rptName_sub3).Subreport.DataSource.Recordset = dtRpt_sub3
                C1Prev.Document = C1Report1.Document
                If Print Then
                    ' Each pass prints the whole document again, so Copy = 3 gives three print
                    ' jobs. A Copy of zero or less prints nothing, because the loop body never
                    ' runs.
                    For i As Integer = 1 To Copy
                        C1Prev.Document.Print()
                    Next
                Else
                    ShowDialog()
                End If
            Else
                mdlMsg.Thongbao("Không có nội dung báo cáo " & rptName_main, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
                Dim _Result As Boolean = mdlMsg.Thongbao("Bạn có bổ sung báo cáo vào không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, _
                                   "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes
                If _Result Then
                    Dim clsReportImport As New frmReportImport
                    clsReportImport.txtTen_cao_cao.Text = rptName_main
                    clsReportImport.ShowDialog()
                Else
                    ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' Rethrowing hands the failure to the caller, so callers of this method need their own
            ' handling.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' This overload loads up to two separately stored sub-layouts and places them into named
    ''' fields of the main layout. rptName_sub1 and rptName_sub2 are stored layout names, and
    ''' FieldReportSub1 and FieldReportSub2 are the main-layout fields that receive them. A
    ''' non-empty FileName exports a PDF silently instead of printing or previewing, and in that
    ''' case Print and Copy are ignored. Errors are rethrown.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal rptName_main As String, ByVal dtRpt_main As Object, _
                          ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As Object, _
                          ByVal rptName_sub2 As String, ByVal dtRpt_sub2 As Object, _
                          ByVal FieldReportSub1 As String, _
                          ByVal FieldReportSub2 As String, _
                        Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                        Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", _
                        Optional ByVal Print As Boolean = False, Optional ByVal Copy As Integer = 1, _
                        Optional ByVal FileName As String = "")
        Try
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim rptNoiDung As String = clsReport.LoadReportNote(rptName_main)
            mReportName = rptName_main
            ' The first subreport's data is kept in the form field so the design button can still
            ' hand it to the designer after this call returns.
            mdtData_sub = dtRpt_sub1
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                C1Report1.Load(rptDoc, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main
                If Not Tieu_de1 = "" AndAlso C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                If Not Tieu_de2 = "" AndAlso C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                If Not Tieu_de3 = "" AndAlso C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                If Not Tieu_de4 = "" AndAlso C1Report1.Fields.Contains("Tieu_de4") Then C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                If clsTieuDeBC.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                ' A separate C1Report instance is created for each sub-layout. It then becomes the
                ' Subreport of a main-layout field and supplies that field's content.
                Dim rptSub_Report1 As New C1.C1Report.C1Report
                Dim rptSub_Report2 As New C1.C1Report.C1Report
                ' Both sub-layout texts are fetched up front. A sub name with no stored layout
                ' just yields empty text, and the matching block below is skipped.
                Dim rptContent1 As String = clsReport.LoadReportNote(rptName_sub1)
                Dim rptContent2 As String = clsReport.LoadReportNote(rptName_sub2)
                ' A sub-layout is attached only when its name is given and its stored text is
                ' non-empty. If it is missing, the field in the main layout keeps whatever
                ' subreport the designer put there.
                If Not rptName_sub1 = "" And Not rptContent1 = "" Then
                    Dim rptSub1 As New Xml.XmlDocument
                    rptSub1.XmlResolver = Nothing
                    rptSub1.LoadXml(rptContent1)
                    rptSub_Report1.Load(rptSub1, rptName_sub1)
                    rptSub_Report1.DataSource.Recordset = dtRpt_sub1
                    ' The loaded sub-layout replaces the field's own subreport only if the main
                    ' layout has FieldReportSub1. A wrong field name leaves the sub-layout loaded
                    ' but unused.
                    If C1Report1.Fields.Contains(FieldReportSub1) Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptSub_Report1
                    End If
                    If Not FieldReportSub1 = "" And C1Report1.Fields.Contains(FieldReportSub1) Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptSub_Report1
                    End If
                End If
                ' The recordset is bound through the field as well. This also covers a field whose
                ' subreport came from the main layout itself, which happens when the stored
                ' sub-layout text was empty.
                If Not rptName_sub1 = "" And C1Report1.Fields.Contains(FieldReportSub1) Then C1Report1.Fields(FieldReportSub1).Subreport.DataSource.Recordset = dtRpt_sub1
                ' A main-layout field named exactly like the sub-layout is also given the first
                ' data set. Main layouts that embed the subreport under its own report name
                ' therefore work without a FieldReportSub1 argument.
                If Not rptName_sub1 = "" And C1Report1.Fields.Contains(rptName_sub1) Then C1Report1.Fields(rptName_sub1).Subreport.DataSource.Recordset = dtRpt_sub1
                If C1Report1.Fields.Contains(rptName_sub1) Then
                End If
                ' The second subreport follows the same rule as the first, but it has no separate
                ' recordset rebinding through FieldReportSub2; the binding made on rptSub_Report2
                ' is the only one.
                If Not rptName_sub2 = "" And Not rptContent2 = "" Then
                    Dim rptSub2 As New Xml.XmlDocument
                    rptSub2.XmlResolver = Nothing
                    rptSub2.LoadXml(rptContent2)
                    rptSub_Report2.Load(rptSub2, rptName_sub2)
                    rptSub_Report2.DataSource.Recordset = dtRpt_sub2
                    ' As for subreport 1, this goes only into FieldReportSub2 when the main layout
                    ' has that field.
                    If Not FieldReportSub2 = "" And C1Report1.Fields.Contains(FieldReportSub2) Then
                        C1Report1.Fields(FieldReportSub2).Subreport = rptSub_Report2
                    End If
                End If
                ' As with the first subreport, a field named after the second sub-layout gets the
                ' second data set directly.
                If Not rptName_sub2 = "" And C1Report1.Fields.Contains(rptName_sub2) Then C1Report1.Fields(rptName_sub2).Subreport.DataSource.Recordset = dtRpt_sub2
                C1Prev.Document = C1Report1.Document
                ' A non-empty FileName takes priority over Print. The document is exported to that
                ' path, and no window or printer is involved.
                If Not FileName = "" Then
                    Dim pdfProvider As New C1.C1Preview.Export.PdfExportProvider()
                    ' With ShowOptions and Preview turned off, the exporter neither asks for PDF
                    ' settings nor opens the file, so the export runs without any prompt.
                    pdfProvider.NewExporter.ShowOptions = False
                    pdfProvider.NewExporter.Preview = False
                    C1Prev.PreviewPane.FileSave(FileName, pdfProvider)
                Else
                    ' Without a file name, the choice is the same as in the other overloads: Copy
                    ' print jobs, or the modal preview.
                    If Print Then
                        For i As Integer = 1 To Copy
                            C1Prev.Document.Print()
                        Next
                    Else
                        ShowDialog()
                    End If
                End If
            Else
                mdlMsg.Thongbao("Không có nội dung báo cáo " & rptName_main, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
                Dim _Result As Boolean = mdlMsg.Thongbao("Bạn có bổ sung báo cáo vào không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, _
                                   "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes
                If _Result Then
                    Dim clsReportImport As New frmReportImport
                    clsReportImport.txtTen_cao_cao.Text = rptName_main
                    clsReportImport.ShowDialog()
                Else
                    ShowDialog()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' This overload takes DataTable arguments and up to three sub-layouts, each stored under its
    ''' own name and placed into the main-layout field given by the matching FieldReportSub
    ''' argument. A sub-layout is used only when its stored text is non-empty. Unlike the
    ''' two-subreport overload, it does not check that the target field exists. Errors are rethrown
    ''' to the caller.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal rptName_main As String, ByVal dtRpt_main As DataTable, _
                          ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As DataTable, _
                          ByVal rptName_sub2 As String, ByVal dtRpt_sub2 As DataTable, _
                          ByVal rptName_sub3 As String, ByVal dtRpt_sub3 As DataTable, _
                          ByVal FieldReportSub1 As String, _
                          ByVal FieldReportSub2 As String, _
                          ByVal FieldReportSub3 As String, _
                        Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                        Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", _
                        Optional ByVal Print As Boolean = False, Optional ByVal Copy As Integer = 1)
        Try
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            mReportName = rptName_main
            Dim rptNoiDung As String = clsReport.LoadReportNote(rptName_main)
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                C1Report1.Load(rptDoc, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main
                If Not Tieu_de1 = "" AndAlso C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                If Not Tieu_de2 = "" AndAlso C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                If Not Tieu_de3 = "" AndAlso C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                If Not Tieu_de4 = "" AndAlso C1Report1.Fields.Contains("Tieu_de4") Then C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                If clsTieuDeBC.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                Dim rptSub_Report1 As New C1.C1Report.C1Report
                Dim rptSub_Report2 As New C1.C1Report.C1Report
                Dim rptSub_Report3 As New C1.C1Report.C1Report
                ' An empty sub name simply produces empty layout text, so passing "" for an unused
                ' subreport skips its block below.
                Dim rptContent1 As String = clsReport.LoadReportNote(rptName_sub1)
                Dim rptContent2 As String = clsReport.LoadReportNote(rptName_sub2)
                Dim rptContent3 As String = clsReport.LoadReportNote(rptName_sub3)
                If Not rptContent1 = "" Then
                    Dim rptSub1 As New Xml.XmlDocument
                    rptSub1.XmlResolver = Nothing
                    rptSub1.LoadXml(rptContent1)
                    rptSub_Report1.Load(rptSub1, rptName_sub1)
                    rptSub_Report1.DataSource.Recordset = dtRpt_sub1
                    ' Precondition: whenever a sub-layout has stored content, the matching
                    ' FieldReportSub argument must name a field that exists in the main layout.
                    ' The field is looked up here, before the empty-name check below. The same
                    ' holds for the second and third subreports.
                    C1Report1.Fields(FieldReportSub1).Subreport = rptSub_Report1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptSub_Report1
                    End If
                End If
                If Not rptContent2 = "" Then
                    Dim rptSub2 As New Xml.XmlDocument
                    rptSub2.XmlResolver = Nothing
                    rptSub2.LoadXml(rptContent2)
                    rptSub_Report2.Load(rptSub2, rptName_sub2)
                    rptSub_Report2.DataSource.Recordset = dtRpt_sub2
                    C1Report1.Fields(FieldReportSub2).Subreport = rptSub_Report2
                    If Not FieldReportSub2 = "" Then
                        C1Report1.Fields(FieldReportSub2).Subreport = rptSub_Report2
                    End If
                End If
                If Not rptContent3 = "" Then
                    Dim rptSub3 As New Xml.XmlDocument
                    rptSub3.XmlResolver = Nothing
                    rptSub3.LoadXml(rptContent3)
                    rptSub_Report3.Load(rptSub3, rptName_sub3)
                    rptSub_Report3.DataSource.Recordset = dtRpt_sub3
                    C1Report1.Fields(FieldReportSub3).Subreport = rptSub_Report3
                    If Not FieldReportSub3 = "" Then
                        C1Report1.Fields(FieldReportSub3).Subreport = rptSub_Report3
                    End If
                End If
                ' The document is handed over only after all three subreport slots have been
                ' resolved, so the preview or print shows every attached subreport.
                C1Prev.Document = C1Report1.Document
                If Print Then
                    For i As Integer = 1 To Copy
                        C1Prev.Document.Print()
                    Next
                Else
                    ShowDialog()
                End If
            Else
                mdlMsg.Thongbao("Không có nội dung báo cáo " & rptName_main, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
                Dim _Result As Boolean = mdlMsg.Thongbao("Bạn có bổ sung báo cáo vào không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, _
                                   "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes
                If _Result Then
                    Dim clsReportImport As New frmReportImport
                    clsReportImport.txtTen_cao_cao.Text = rptName_main
                    clsReportImport.ShowDialog()
                Else
                    ShowDialog()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' This prints the exam-room lists in groups of up to four rooms per page. Each group uses a
    ''' main layout whose name ends in the number of rooms on that page, with up to four sub-layouts
    ''' whose names end in 1 to 4. A full group loads ReportNam_Main &amp; 4, and the last partial
    ''' group loads ReportNam_Main &amp; its room count. Each group opens its own modal preview in
    ''' turn, so the user closes one window to see the next. Hoc_ky and Nam_hoc are not read.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dtRpt_main As DataTable, ByVal mID_thi As Integer, ByVal clsTCThi As TochucThi_BLL, _
                          ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ReportNam_Main As String, ByVal ReportNam_Sub As String, _
                          Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", Optional ByVal Tieu_de3 As String = "")
        Try
            Dim ua As String
            ' The room list for this exam drives the paging. Its row order decides which room
            ' lands in which slot.
            Dim dtPhongThi As DataTable = clsTCThi.DanhSachPhongThi(mID_thi)
            Dim phaynguyen As Integer
            Dim phaydu As Integer
            phaynguyen = 0
            phaydu = 0
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            mReportName = ReportNam_Main
            Dim r1 As String
            Dim r1rptDoc As Xml.XmlDocument
            Dim r2rptDoc As Xml.XmlDocument
            ' phaynguyen is the number of full four-room groups and phaydu is the number of rooms
            ' left over. With fewer than four rooms, everything goes into the remainder group, and
            ' zero rooms means no preview opens at all.
            If (dtPhongThi.Rows.Count >= 4) Then
                ' Subtracting 0.49 before CInt turns rounding into flooring for the possible
                ' quarters. For example, 10 rooms gives 2.5 − 0.49 = 2.01, which rounds to 2. 11
                ' rooms gives 2.26, which rounds to 2. 8 rooms gives 1.51, which rounds to 2. 7
                ' rooms gives 1.26, which rounds to 1.
                phaynguyen = CInt((dtPhongThi.Rows.Count / 4) - 0.49)
                phaydu = dtPhongThi.Rows.Count Mod 4
            Else
                phaydu = dtPhongThi.Rows.Count
            End If
            If phaynguyen > 0 Then
                For x As Integer = 0 To phaynguyen - 1
                    ' Concatenating the number to the name selects the four-slot layout. A base
                    ' name "R" becomes "R4". If that layout is not stored, the whole group is
                    ' skipped without a message.
                    r1 = clsReport.LoadReportNote(ReportNam_Main & 4)
                    If Not r1 = "" Then
                        r1rptDoc = New Xml.XmlDocument
                        r1rptDoc.XmlResolver = Nothing
                        r1rptDoc.LoadXml(r1)
                        ' C1Report1 is reloaded for every group, so fields and subreports set for
                        ' the previous page do not carry over.
                        C1Report1.Load(r1rptDoc, ReportNam_Main & 4)
                        C1Report1.DataSource.Recordset = dtRpt_main
                        ' The slots are the main-layout fields rptSub1 to rptSub4, and each one is
                        ' filled from the sub-layout with the same suffix. A missing sub-layout
                        ' leaves its slot as the main layout defines it.
                        For i As Integer = 1 To 4
                            Dim SubReport As New C1Report
                            Dim NoiDung_SubReport As String = clsReport.LoadReportNote(ReportNam_Sub & i)
                            If Not NoiDung_SubReport = "" Then
                                Dim Doc_SubReport As New Xml.XmlDocument
                                Doc_SubReport.XmlResolver = Nothing
                                Doc_SubReport.LoadXml(NoiDung_SubReport)
                                SubReport.Load(Doc_SubReport, ReportNam_Sub & i)
                                ' The row index maps slot i of group x to room i + 4x − 1. In
                                ' group x = 1, slot 3 reads row 6, the seventh room. The room's ID
                                ' then fetches that room's candidate list as the subreport data.
                                SubReport.DataSource.Recordset = clsTCThi.DanhSachSBDSoPhachTheoPhongThi(mID_thi, CInt(dtPhongThi.Rows(i + 4 * x - 1).Item("ID_phong_thi")))
                                ' Every slot layout must have fields named rptSub1 and upward, up
                                ' to its own slot count. The assignment is not guarded by a
                                ' Contains check.
                                C1Report1.Fields("rptSub" & i).Subreport = SubReport
                            End If
                        Next
                        ' Only three titles are supported in this path, and each is written only
                        ' when non-empty and present in the layout.
                        If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                        If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                        If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                        If clsTieuDeBC.Count > 0 Then
                            If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                            If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                            If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                        C1Prev.Document = C1Report1.Document
                        ' The modal call blocks inside the loop, so the next group is built only
                        ' after the user closes this group's preview.
                        ShowDialog()
                    End If
                Next
            End If
            ' The leftover rooms, from 1 to 3, are placed on one more page built from the layout
            ' whose suffix equals the leftover count. For 10 rooms that is ReportNam_Main & 2 with
            ' two slots.
            If phaydu > 0 Then
                r1 = clsReport.LoadReportNote(ReportNam_Main & phaydu)
                If Not r1 = "" Then
                    r2rptDoc = New Xml.XmlDocument
                    r2rptDoc.XmlResolver = Nothing
                    r2rptDoc.LoadXml(r1)
                    C1Report1.Load(r2rptDoc, ReportNam_Main & phaydu)
                    C1Report1.DataSource.Recordset = dtRpt_main
                    For j As Integer = 1 To phaydu
                        Dim SubReport As New C1Report
                        Dim NoiDung_SubReport As String = clsReport.LoadReportNote(ReportNam_Sub & j)
                        If Not NoiDung_SubReport = "" Then
                            Dim Doc_SubReport As New Xml.XmlDocument
                            Doc_SubReport.XmlResolver = Nothing
                            Doc_SubReport.LoadXml(NoiDung_SubReport)
                            SubReport.Load(Doc_SubReport, ReportNam_Sub & j)
                            ' Leftover slot j reads row j + 4 × phaynguyen − 1. With 10 rooms and
                            ' phaynguyen = 2, slots 1 and 2 read rows 8 and 9, the last two rooms.
                            SubReport.DataSource.Recordset = clsTCThi.DanhSachSBDSoPhachTheoPhongThi(mID_thi, CInt(dtPhongThi.Rows(j + 4 * phaynguyen - 1).Item("ID_phong_thi")))
                            C1Report1.Fields("rptSub" & j).Subreport = SubReport
                        End If
                    Next
                    If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                    If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                    If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                    If clsTieuDeBC.Count > 0 Then
                        If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                        If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                    C1Prev.Document = C1Report1.Document
                    ShowDialog()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' This prints one report directly, without opening the preview. The titles follow the
    ''' non-empty rule and the header fields are filled as in the other paths. Errors and a missing
    ''' layout are reported by message box and never thrown.
    ''' </summary>
    Public Sub ShowDialogPrint(ByVal ReportName As String, ByVal DataReport As DataTable, _
                          Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                          Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "")
        Try
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim rptNoiDung As String = clsReport.LoadReportNote(ReportName)
            mReportName = ReportName
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                C1Report1.Load(rptDoc, ReportName)
                C1Report1.DataSource.Recordset = DataReport
                If Not Tieu_de1 = "" AndAlso C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                If Not Tieu_de2 = "" AndAlso C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                If Not Tieu_de3 = "" AndAlso C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                If Not Tieu_de4 = "" AndAlso C1Report1.Fields.Contains("Tieu_de4") Then C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                If clsTieuDeBC.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                C1Prev.Document = C1Report1.Document
                ' This prints exactly once on the default printer. There is no copy count and no
                ' preview step.
                C1Prev.Document.Print()
            Else
                mdlMsg.Thongbao("Không có nội dung báo cáo " & ReportName, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This is a bare preview path with no titles, header fields or subreports, only the layout and
    ''' its DataTable.
    ''' </summary>
    Public Sub ShowDialog_RFix(ByVal ReportName As String, ByVal DataReport As DataTable)
        Try
            Dim clsReport As New ReportView_BLL
            Dim rptNoiDung As String = clsReport.LoadReportNote(ReportName)
            mReportName = ReportName
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                If DataReport.Rows.Count > 0 Then
                End If
                C1Report1.Load(rptDoc, ReportName)
                C1Report1.DataSource.Recordset = DataReport
                C1Prev.Document = C1Report1.Document
            Else
                mdlMsg.Thongbao("Không có nội dung báo cáo " & ReportName, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' This call sits after the Try block, so the preview opens even when the layout is missing
        ' or loading failed. The window then shows whatever document C1Prev already held.
        ShowDialog()
    End Sub
    ''' <summary>
    ''' This prints the bare layout with its data and then still opens the modal preview, because
    ''' the ShowDialog call sits after the Try block. It does not update mReportName.
    ''' </summary>
    Public Sub ShowDialog_RFix_Print(ByVal ReportName As String, ByVal DataReport As DataTable)
        Try
            Dim clsReport As New ReportView_BLL
            Dim rptNoiDung As String = clsReport.LoadReportNote(ReportName)
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                If DataReport.Rows.Count > 0 Then
                End If
                C1Report1.Load(rptDoc, ReportName)
                C1Report1.DataSource.Recordset = DataReport
                C1Prev.Document = C1Report1.Document
                C1Prev.Document.Print()
            Else
                mdlMsg.Thongbao("Không có nội dung báo cáo " & ReportName, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ShowDialog()
    End Sub
    ''' <summary>
    ''' This accepts a report already built elsewhere. Inside this method the parameter named
    ''' C1Report1 hides the form's own component, so only the passed report is used and the form's
    ''' component is left unchanged.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal C1Report1 As C1Report, Optional ByVal Print As Boolean = False)
        Try
            C1Prev.Document = C1Report1.Document
            ' The passed report's recordset is kept so the design button can still find the data.
            ' The form's own C1Report1 is still empty in that case, so the handler falls back to
            ' this field.
            mdtData = C1Report1.DataSource.Recordset
            If Print Then
                C1Prev.Document.Print()
            Else
                ShowDialog()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#Region "Export Fix Danh sách tú thi"
    ''' <summary>
    ''' This is the same paging scheme as the exam-room overload, but it groups exam bags instead of
    ''' rooms. Up to four bags share one page, each bag's student list becomes one rptSub slot, and
    ''' each page group gets its own modal preview. Hoc_ky and Nam_hoc are not read.
    ''' </summary>
    Public Sub ShowDialog_Tuithi(ByVal dtRpt_main As DataTable, ByVal mID_thi As Integer, ByVal clsTCThi As TochucThi_BLL, _
                          ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ReportNam_Main As String, ByVal ReportNam_Sub As String, _
                          Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", Optional ByVal Tieu_de3 As String = "")
        Try
            Dim ua As String
            Dim dtTuiThi As DataTable = clsTCThi.DanhSachTuiThi(mID_thi, 0)
            Dim phaynguyen As Integer
            Dim phaydu As Integer
            phaynguyen = 0
            phaydu = 0
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            ' Rows are read through DefaultView further down, so pages follow the order of the
            ' Tui_so column, not the table's stored row order.
            dtTuiThi.DefaultView.Sort = "Tui_so"
            Dim r1 As String
            Dim r1rptDoc As Xml.XmlDocument
            Dim r2rptDoc As Xml.XmlDocument
            If (dtTuiThi.Rows.Count >= 4) Then
                ' This uses the same floor calculation as for rooms. For example, 9 bags gives
                ' 2.25 − 0.49 = 1.76, which rounds to 2 full pages, with 9 Mod 4 = 1 bag left for
                ' a one-slot page.
                phaynguyen = CInt((dtTuiThi.Rows.Count / 4) - 0.49)
                phaydu = dtTuiThi.Rows.Count Mod 4
            Else
                phaydu = dtTuiThi.Rows.Count
            End If
            If phaynguyen > 0 Then
                For x As Integer = 0 To phaynguyen - 1
                    r1 = clsReport.LoadReportNote(ReportNam_Main & 4)
                    If Not r1 = "" Then
                        r1rptDoc = New Xml.XmlDocument
                        r1rptDoc.XmlResolver = Nothing
                        r1rptDoc.LoadXml(r1)
                        C1Report1.Load(r1rptDoc, ReportNam_Main & 4)
                        C1Report1.DataSource.Recordset = dtRpt_main
                        For i As Integer = 1 To 4
                            Dim SubReport As New C1Report
                            Dim NoiDung_SubReport As String = clsReport.LoadReportNote(ReportNam_Sub & i)
                            If Not NoiDung_SubReport = "" Then
                                Dim Doc_SubReport As New Xml.XmlDocument
                                Doc_SubReport.XmlResolver = Nothing
                                Doc_SubReport.LoadXml(NoiDung_SubReport)
                                SubReport.Load(Doc_SubReport, ReportNam_Sub & i)
                                ' Slot i of group x takes the bag at sorted position i + 4x − 1
                                ' and loads that bag's student list by its Tui_so number.
                                SubReport.DataSource.Recordset = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, CInt(dtTuiThi.DefaultView(i + 4 * x - 1).Item("Tui_so")), 0)
                                C1Report1.Fields("rptSub" & i).Subreport = SubReport
                            End If
                        Next
                        If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                        If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                        If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                        If clsTieuDeBC.Count > 0 Then
                            If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                            If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                            If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                        C1Prev.Document = C1Report1.Document
                        ShowDialog()
                    End If
                Next
            End If
            If phaydu > 0 Then
                r1 = clsReport.LoadReportNote(ReportNam_Main & phaydu)
                If Not r1 = "" Then
                    r2rptDoc = New Xml.XmlDocument
                    r2rptDoc.XmlResolver = Nothing
                    r2rptDoc.LoadXml(r1)
                    C1Report1.Load(r2rptDoc, ReportNam_Main & phaydu)
                    C1Report1.DataSource.Recordset = dtRpt_main
                    For j As Integer = 1 To phaydu
                        Dim SubReport As New C1Report
                        Dim NoiDung_SubReport As String = clsReport.LoadReportNote(ReportNam_Sub & j)
                        If Not NoiDung_SubReport = "" Then
                            Dim Doc_SubReport As New Xml.XmlDocument
                            Doc_SubReport.XmlResolver = Nothing
                            Doc_SubReport.LoadXml(NoiDung_SubReport)
                            SubReport.Load(Doc_SubReport, ReportNam_Sub & j)
                            ' The leftover slots continue from sorted position 4 × phaynguyen.
                            ' With 9 bags, the single leftover slot reads position 8, the ninth
                            ' bag in Tui_so order.
                            SubReport.DataSource.Recordset = clsTCThi.DanhSachSinhVienTheoTuiThi(mID_thi, CInt(dtTuiThi.DefaultView(j + 4 * phaynguyen - 1).Item("Tui_so")), 0)
                            C1Report1.Fields("rptSub" & j).Subreport = SubReport
                        End If
                    Next
                    If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                    If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                    If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                    If clsTieuDeBC.Count > 0 Then
                        If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                        If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                    C1Prev.Document = C1Report1.Document
                    ShowDialog()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' This is identical to ShowDialog_Tuithi in its paging, slot mapping and header handling. The
    ''' only difference is where each slot's data comes from: it calls
    ''' DanhSachSinhVienTheoTuiThi_HuongDan with the exam ID and bag number.
    ''' </summary>
    Public Sub ShowDialog_Tuithi_HuongDan(ByVal dtRpt_main As DataTable, ByVal mID_thi As Integer, ByVal clsTCThi As TochucThi_BLL, _
                         ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ReportNam_Main As String, ByVal ReportNam_Sub As String, _
                         Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", Optional ByVal Tieu_de3 As String = "")
        Try
            Dim ua As String
            Dim dtTuiThi As DataTable = clsTCThi.DanhSachTuiThi(mID_thi, 0)
            Dim phaynguyen As Integer
            Dim phaydu As Integer
            phaynguyen = 0
            phaydu = 0
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            dtTuiThi.DefaultView.Sort = "Tui_so"
            Dim r1 As String
            Dim r1rptDoc As Xml.XmlDocument
            Dim r2rptDoc As Xml.XmlDocument
            If (dtTuiThi.Rows.Count >= 4) Then
                phaynguyen = CInt((dtTuiThi.Rows.Count / 4) - 0.49)
                phaydu = dtTuiThi.Rows.Count Mod 4
            Else
                phaydu = dtTuiThi.Rows.Count
            End If
            If phaynguyen > 0 Then
                For x As Integer = 0 To phaynguyen - 1
                    r1 = clsReport.LoadReportNote(ReportNam_Main & 4)
                    If Not r1 = "" Then
                        r1rptDoc = New Xml.XmlDocument
                        r1rptDoc.XmlResolver = Nothing
                        r1rptDoc.LoadXml(r1)
                        C1Report1.Load(r1rptDoc, ReportNam_Main & 4)
                        C1Report1.DataSource.Recordset = dtRpt_main
                        For i As Integer = 1 To 4
                            Dim SubReport As New C1Report
                            Dim NoiDung_SubReport As String = clsReport.LoadReportNote(ReportNam_Sub & i)
                            If Not NoiDung_SubReport = "" Then
                                Dim Doc_SubReport As New Xml.XmlDocument
                                Doc_SubReport.XmlResolver = Nothing
                                Doc_SubReport.LoadXml(NoiDung_SubReport)
                                SubReport.Load(Doc_SubReport, ReportNam_Sub & i)
                                ' The bag number comes from the Tui_so-sorted view, so slot order
                                ' matches ShowDialog_Tuithi for the same exam.
                                SubReport.DataSource.Recordset = clsTCThi.DanhSachSinhVienTheoTuiThi_HuongDan(mID_thi, CInt(dtTuiThi.DefaultView(i + 4 * x - 1).Item("Tui_so")))
                                C1Report1.Fields("rptSub" & i).Subreport = SubReport
                            End If
                        Next
                        If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                        If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                        If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                        If clsTieuDeBC.Count > 0 Then
                            If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                            If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                            If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                            If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                            If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                        C1Prev.Document = C1Report1.Document
                        ShowDialog()
                    End If
                Next
            End If
            If phaydu > 0 Then
                r1 = clsReport.LoadReportNote(ReportNam_Main & phaydu)
                If Not r1 = "" Then
                    r2rptDoc = New Xml.XmlDocument
                    r2rptDoc.XmlResolver = Nothing
                    r2rptDoc.LoadXml(r1)
                    C1Report1.Load(r2rptDoc, ReportNam_Main & phaydu)
                    C1Report1.DataSource.Recordset = dtRpt_main
                    For j As Integer = 1 To phaydu
                        Dim SubReport As New C1Report
                        Dim NoiDung_SubReport As String = clsReport.LoadReportNote(ReportNam_Sub & j)
                        If Not NoiDung_SubReport = "" Then
                            Dim Doc_SubReport As New Xml.XmlDocument
                            Doc_SubReport.XmlResolver = Nothing
                            Doc_SubReport.LoadXml(NoiDung_SubReport)
                            SubReport.Load(Doc_SubReport, ReportNam_Sub & j)
                            SubReport.DataSource.Recordset = clsTCThi.DanhSachSinhVienTheoTuiThi_HuongDan(mID_thi, CInt(dtTuiThi.DefaultView(j + 4 * phaynguyen - 1).Item("Tui_so")))
                            C1Report1.Fields("rptSub" & j).Subreport = SubReport
                        End If
                    Next
                    If Not Tieu_de1 = "" And C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                    If Not Tieu_de2 = "" And C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                    If Not Tieu_de3 = "" And C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                    If clsTieuDeBC.Count > 0 Then
                        If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                        If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                        If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                        If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                    C1Prev.Document = C1Report1.Document
                    ShowDialog()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' This prints the bare layout with its data once, without titles, header fields or a preview
    ''' window. Errors and a missing layout appear as messages.
    ''' </summary>
    Public Sub ShowDialog_PrintAll(ByVal ReportName As String, ByVal DataReport As DataTable)
        Try
            Dim clsReport As New ReportView_BLL
            Dim rptNoiDung As String = clsReport.LoadReportNote(ReportName)
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                If DataReport.Rows.Count > 0 Then
                End If
                C1Report1.Load(rptDoc, ReportName)
                C1Report1.DataSource.Recordset = DataReport
                C1Prev.Document = C1Report1.Document
                C1Prev.Document.Print()
            Else
                mdlMsg.Thongbao("Không có nội dung báo cáo " & ReportName, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This prints a report built elsewhere, once, on the default printer. It does not record the
    ''' report's data in mdtData, so the design button later has nothing from this call.
    ''' </summary>
    Public Sub ShowDialog_Print(ByVal C1Report1 As C1Report)
        Try
            C1Prev.Document = C1Report1.Document
            C1Prev.Document.Print()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This opens the report designer on the current report, passing the data the designer needs to
    ''' render it. After the designer closes, the preview shows the designer's report document, so
    ''' edits appear without reloading.
    ''' </summary>
    Private Sub btnDesignReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesignReport.Click
        Try
            Dim frmRP As New frmReportDesigner
            ' An empty recordset on the form's component means the report came in through the
            ' report-object overload, whose data was saved in mdtData.
            If C1Report1.DataSource.Recordset Is Nothing Then
                frmRP.mdtData = mdtData
                frmRP.mdtData_sub = mdtData_sub
            Else
                frmRP.mdtData = C1Report1.DataSource.Recordset
                frmRP.mdtData_sub = mdtData_sub
            End If
            ' A layout with a ReportSub field that has its own subreport supplies the designer's
            ' sub data itself, and that replaces the value taken from mdtData_sub.
            If C1Report1.Fields.Contains("ReportSub") Then
                If Not C1Report1.Fields("ReportSub").Subreport Is Nothing Then
                    frmRP.mdtData_sub = C1Report1.Fields("ReportSub").Subreport.DataSource.Recordset
                End If
            End If
            ' A title field missing from the layout leaves its variable as Nothing, and the
            ' designer receives that value as is.
            Dim mTite1, mTite2, mTite3, mTite4 As String
            If C1Report1.Fields.Contains("Tieu_de1") Then mTite1 = C1Report1.Fields("Tieu_de1").Text
            If C1Report1.Fields.Contains("Tieu_de2") Then mTite2 = C1Report1.Fields("Tieu_de2").Text
            If C1Report1.Fields.Contains("Tieu_de3") Then mTite3 = C1Report1.Fields("Tieu_de3").Text
            If C1Report1.Fields.Contains("Tieu_de4") Then mTite4 = C1Report1.Fields("Tieu_de4").Text
            ' The document name, current recordset, the four title texts and the stored report
            ' name are passed in that order. mReportName lets the designer know which stored
            ' layout to work on.
            frmRP.ShowDialog(C1Report1.Document.DocumentName, C1Report1.DataSource.Recordset, mTite1, mTite2, mTite3, mTite4, mReportName)
            ' This runs after the modal designer returns, so the preview switches to whatever
            ' document the designer's report now holds.
            C1Prev.Document = frmRP.report.Document
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                   "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "Điểm bảo vệ"
    ''' <summary>
    ''' This builds a main report with up to four sub-layouts, each stored under its own name and
    ''' placed into the field named by the matching FieldReportSub argument. It otherwise follows
    ''' the three-subreport overload, including the precondition that a target field must exist
    ''' whenever its sub-layout has content. If the main layout is missing, nothing is shown and no
    ''' message appears.
    ''' </summary>
    Public Sub ShowDialog_BangDiemBaoVe(ByVal rptName_main As String, ByVal dtRpt_main As DataTable, _
                         ByVal rptName_sub1 As String, ByVal dtRpt_sub1 As DataTable, _
                         ByVal rptName_sub2 As String, ByVal dtRpt_sub2 As DataTable, _
                         ByVal rptName_sub3 As String, ByVal dtRpt_sub3 As DataTable, _
                         ByVal rptName_sub4 As String, ByVal dtRpt_sub4 As DataTable, _
                         ByVal FieldReportSub1 As String, _
                         ByVal FieldReportSub2 As String, _
                         ByVal FieldReportSub3 As String, _
                         ByVal FieldReportSub4 As String, _
                       Optional ByVal Tieu_de1 As String = "", Optional ByVal Tieu_de2 As String = "", _
                       Optional ByVal Tieu_de3 As String = "", Optional ByVal Tieu_de4 As String = "", _
                       Optional ByVal Print As Boolean = False, Optional ByVal Copy As Integer = 1)
        Try
            Dim clsReport As New ReportView_BLL
            Dim clsTieuDeBC As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim rptNoiDung As String = clsReport.LoadReportNote(rptName_main)
            If Not rptNoiDung = "" Then
                Dim rptDoc As New Xml.XmlDocument
                rptDoc.XmlResolver = Nothing
                rptDoc.LoadXml(rptNoiDung)
                C1Report1.Load(rptDoc, rptName_main)
                C1Report1.DataSource.Recordset = dtRpt_main
                If Not Tieu_de1 = "" AndAlso C1Report1.Fields.Contains("Tieu_de1") Then C1Report1.Fields("Tieu_de1").Text = Tieu_de1
                If Not Tieu_de2 = "" AndAlso C1Report1.Fields.Contains("Tieu_de2") Then C1Report1.Fields("Tieu_de2").Text = Tieu_de2
                If Not Tieu_de3 = "" AndAlso C1Report1.Fields.Contains("Tieu_de3") Then C1Report1.Fields("Tieu_de3").Text = Tieu_de3
                If Not Tieu_de4 = "" AndAlso C1Report1.Fields.Contains("Tieu_de4") Then C1Report1.Fields("Tieu_de4").Text = Tieu_de4
                If clsTieuDeBC.Count > 0 Then
                    If C1Report1.Fields.Contains("Tieu_de_ten_bo") Then C1Report1.Fields("Tieu_de_ten_bo").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    If C1Report1.Fields.Contains("Tieu_de_Ten_truong") Then C1Report1.Fields("Tieu_de_Ten_truong").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh1") Then C1Report1.Fields("Tieu_de_chuc_danh1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh2") Then C1Report1.Fields("Tieu_de_chuc_danh2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh3") Then C1Report1.Fields("Tieu_de_chuc_danh3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                    If C1Report1.Fields.Contains("Tieu_de_chuc_danh4") Then C1Report1.Fields("Tieu_de_chuc_danh4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky1") Then C1Report1.Fields("Tieu_de_nguoi_ky1").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky2") Then C1Report1.Fields("Tieu_de_nguoi_ky2").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky3") Then C1Report1.Fields("Tieu_de_nguoi_ky3").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                    If C1Report1.Fields.Contains("Tieu_de_nguoi_ky4") Then C1Report1.Fields("Tieu_de_nguoi_ky4").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                    If C1Report1.Fields.Contains("Tieu_de_noi_ky") Then C1Report1.Fields("Tieu_de_noi_ky").Text = clsTieuDeBC.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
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
                Dim rptSub_Report1 As New C1.C1Report.C1Report
                Dim rptSub_Report2 As New C1.C1Report.C1Report
                Dim rptSub_Report3 As New C1.C1Report.C1Report
                Dim rptSub_Report4 As New C1.C1Report.C1Report
                Dim rptContent1 As String = clsReport.LoadReportNote(rptName_sub1)
                Dim rptContent2 As String = clsReport.LoadReportNote(rptName_sub2)
                Dim rptContent3 As String = clsReport.LoadReportNote(rptName_sub3)
                Dim rptContent4 As String = clsReport.LoadReportNote(rptName_sub4)
                ' An empty rptName_subN produces empty layout text, so callers can leave unused
                ' subreport slots blank.
                If Not rptContent1 = "" Then
                    Dim rptSub1 As New Xml.XmlDocument
                    rptSub1.XmlResolver = Nothing
                    rptSub1.LoadXml(rptContent1)
                    rptSub_Report1.Load(rptSub1, rptName_sub1)
                    rptSub_Report1.DataSource.Recordset = dtRpt_sub1
                    C1Report1.Fields(FieldReportSub1).Subreport = rptSub_Report1
                    If Not FieldReportSub1 = "" Then
                        C1Report1.Fields(FieldReportSub1).Subreport = rptSub_Report1
                    End If
                End If
                If Not rptContent2 = "" Then
                    Dim rptSub2 As New Xml.XmlDocument
                    rptSub2.XmlResolver = Nothing
                    rptSub2.LoadXml(rptContent2)
                    rptSub_Report2.Load(rptSub2, rptName_sub2)
                    rptSub_Report2.DataSource.Recordset = dtRpt_sub2
                    C1Report1.Fields(FieldReportSub2).Subreport = rptSub_Report2
                    If Not FieldReportSub2 = "" Then
                        C1Report1.Fields(FieldReportSub2).Subreport = rptSub_Report2
                    End If
                End If
                If Not rptContent3 = "" Then
                    Dim rptSub3 As New Xml.XmlDocument
                    rptSub3.XmlResolver = Nothing
                    rptSub3.LoadXml(rptContent3)
                    rptSub_Report3.Load(rptSub3, rptName_sub3)
                    rptSub_Report3.DataSource.Recordset = dtRpt_sub3
                    C1Report1.Fields(FieldReportSub3).Subreport = rptSub_Report3
                    If Not FieldReportSub3 = "" Then
                        C1Report1.Fields(FieldReportSub3).Subreport = rptSub_Report3
                    End If
                End If
                If Not rptContent4 = "" Then
                    Dim rptSub4 As New Xml.XmlDocument
                    rptSub4.XmlResolver = Nothing
                    rptSub4.LoadXml(rptContent4)
                    rptSub_Report4.Load(rptSub4, rptName_sub4)
                    rptSub_Report4.DataSource.Recordset = dtRpt_sub4
                    C1Report1.Fields(FieldReportSub4).Subreport = rptSub_Report4
                    If Not FieldReportSub4 = "" Then
                        C1Report1.Fields(FieldReportSub4).Subreport = rptSub_Report4
                    End If
                End If
                C1Prev.Document = C1Report1.Document
                ' Printing here goes through the preview pane instead of the document, once per
                ' copy. Copy = 2 therefore sends two print jobs through the same printer settings.
                If Print Then
                    For i As Integer = 1 To Copy
                        C1Prev.PreviewPane.PageSettings.PrinterSettings.PrintFileName = "ABC"
                        C1Prev.PreviewPane.Print()
                    Next
                Else
                    ShowDialog()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Code phân quyền report design"
    ''' <summary>
    ''' The design button is shown only to users allowed to edit report layouts. The check runs each
    ''' time the form loads.
    ''' </summary>
    Private Sub frmReportView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim isCheck As Boolean = False
        ' Supervisors pass immediately, and so does the user named ADMIN, compared without regard
        ' to letter case.
        If gobjUser.Supervisor Or gobjUser.UserName.ToUpper = "ADMIN" Then
            isCheck = True
        Else
            If gobjUser.Quyen.Count > 0 Then
                Dim intRow As Integer
                For intRow = 0 To gobjUser.Quyen.Count - 1
                    ' Other users need a permission entry with ID 37994 whose Sua flag equals 1.
                    ' The search stops at the first match, and a user with no entries never enters
                    ' the loop.
                    If gobjUser.Quyen.Quyen(intRow).ID_quyen = 37994 AndAlso gobjUser.Quyen.Quyen(intRow).Sua = 1 Then
                        isCheck = True
                        Exit For
                    End If
                Next
            End If
        End If
        ' The result only hides or shows the button. btnDesignReport_Click itself does not check
        ' permissions again.
        btnDesignReport.Visible = isCheck
    End Sub
#End Region
End Class
