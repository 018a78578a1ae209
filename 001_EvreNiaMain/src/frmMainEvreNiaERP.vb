' Runs the main MDI window, which stays open only after a successful login and then starts modules
' chosen from a list. Double-clicking an item passes its list position to Show_form. Show_form
' copies the session globals into the catalogue module. It then either launches an executable
' under the startup folder, passing the user name as its argument, or opens a web address looked
' up through Users_BLL. F2 opens frmPhanHe. CheckFormExist and FormSelected keep one MDI child per
' form name among children opened through FormSelected.
Imports GarviLin.BLL.Business
Imports GarviLin.BLL

Public Class frmMainEvreNiaERP
    ''' <summary>
    ''' Set to True only when the login dialog reports success in frmMain_Load.
    ''' </summary>
    Private Loader As Boolean = False

    ''' <summary>
    ''' Compares by Name, not by instance. A new instance of a form whose Name matches an open child
    ''' brings that child to the front and returns True, and the new instance is never shown.
    ''' </summary>
    Private Function CheckFormExist(ByVal frm As Form) As Boolean
        For Each f As Form In Me.MdiChildren
            If f.Name = frm.Name Then
                f.Select()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Shows frm as a centred, maximized MDI child only when no child with the same Name is open.
    ''' Otherwise CheckFormExist has already selected the existing child.
    ''' </summary>
    Private Sub FormSelected(ByVal frm As Form, ByVal FunctionID As String)
        If CheckFormExist(frm) = True Then
        Else
            frm.MdiParent = Me
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' idx is the zero-based position of the item in ListView1, so the Case numbers must match the
    ''' order of the list items. An index with no Case, such as 18, does nothing. Any failure, such
    ''' as a missing executable or an unset gobjUser, is caught below and shown as a message.
    ''' </summary>
    Private Sub Show_form(ByVal idx As Integer)
        Try
            ' Copies the session values into GarviLin.Catalogue.mdlCommon, which keeps its own
            ' copy of these globals.
            GarviLin.Catalogue.mdlCommon.gobjUser = mdlCommon.gobjUser
            GarviLin.Catalogue.mdlCommon.gFunctionID = mdlCommon.gFunctionID
            GarviLin.Catalogue.mdlCommon.gLang_tran = mdlCommon.gLang_tran

            ' Program paths are built from the folder this program was started from.
            Dim folderPath As String = System.Windows.Forms.Application.StartupPath
            Dim objStartInfo As New ProcessStartInfo
            ' Only the web-module cases use this instance.
            Dim objUsers_BLL As New Users_BLL

            Select Case idx
                Case 0
                    ' For an executable module, a StartupPath of C:\App gives
                    ' C:\App\UniStudent\UniStudent.exe, and the user name is passed as the only
                    ' command-line argument.
                    Process.Start(folderPath & "\UniStudent\UniStudent.exe", mdlCommon.gobjUser.UserName)
                Case 1 ''UniPortal
                    ' For a web module, the address is read by module key. An empty result falls
                    ' back to localhost. Because VB's string = treats Nothing as "", a Nothing
                    ' result also falls back. The URL is then handed to Process.Start.
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniPortal")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 2
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniTeacher")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 3
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniSurvey")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 4
                    Process.Start(folderPath & "\UniFees\UniFees.exe", mdlCommon.gobjUser.UserName)
                Case 5
                    Process.Start(folderPath & "\UniMark\UniMark.exe", mdlCommon.gobjUser.UserName)
                Case 6
                    Process.Start(folderPath & "\UniScheduleCredit\UniScheduleCredit.exe", mdlCommon.gobjUser.UserName)
                Case 7 ''UniPayTrain
                    Process.Start(folderPath & "\UniPayTrain\UniPayTrain.exe", mdlCommon.gobjUser.UserName)
                Case 8  ''UniDorm
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniDorm")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 9
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniExam")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 10
                    Process.Start(folderPath & "\CyriTor\CYRITOR.exe", mdlCommon.gobjUser.UserName)
                Case 11  ''UniScience
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniScience")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 12
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniLMS")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 13
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniLib")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 14  ''UniDocNet
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniDocNet")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 15 ''UniAsset
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniAsset")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 16
                    Process.Start(folderPath & "\UniSystem\UniSystem.exe", mdlCommon.gobjUser.UserName)
                Case 17 ''UniLeader
                    Dim strUrl As String = objUsers_BLL.Load_PhanHe_URL("UniLeader")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
            End Select


        Catch ex As Exception
            ' The error text is shown to the user, and the method returns without starting
            ' anything.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The login dialog runs modally before the main window appears. Any Tag other than 1 closes
    ''' this form during Load.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim frmLogin As New frmLogin
        frmLogin.ShowDialog()
        If frmLogin.Tag = 1 Then
            Loader = True
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The dialog is modal, so the main window is blocked until it closes.
    ''' </summary>
    Private Sub frmMainEvreNiaDALSAZO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            Dim frmPhanHe As New frmPhanHe
            frmPhanHe.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Handles ListView1 despite its name. Only the first selected item is used, and nothing
    ''' happens when the list has no selection.
    ''' </summary>
    Private Sub trvChuc_nang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            Call Show_form(ListView1.SelectedItems(0).Index)
        End If
    End Sub

End Class
