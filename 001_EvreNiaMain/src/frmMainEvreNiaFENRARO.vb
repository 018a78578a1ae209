' Hosts the main MDI window. It stays open only after a successful login, then launches other
' applications picked from a list view. Double-clicking an item passes its index to Show_form.
' Show_form copies the session globals into the Catalogue module, then either starts a local
' executable with the user name as its argument or opens a URL looked up through Users_BLL.
' FormSelected and CheckFormExist keep at most one MDI child per form name.
Imports GarviLin.BLL.Business
Public Class frmMainEvreNiaFENRARO

    ''' <summary>
    ''' Becomes True only when the login dialog reports success in frmMain_Load.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Matches children by Name, not by instance, so a second instance of a form that is already
    ''' open is never shown; the existing one gets focus instead.
    ''' </summary>
    Private Function CheckFormExist(ByVal frm As Form) As Boolean
        For Each frmchild As Form In Me.MdiChildren
            If frmchild.Name = frm.Name Then
                frmchild.Select()
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub FormSelected(ByVal frm As Form, ByVal FunctionID As String)
        ''Check Form exist
        If CheckFormExist(frm) = True Then Return
        frm.MdiParent = Me
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub
    ''' <summary>
    ''' idx is the list view item index, so each case depends on the order of ListView1's items;
    ''' reordering the items changes which application opens. An index above 11 matches no case and
    ''' does nothing.
    ''' </summary>
    Private Sub Show_form(ByVal idx As Integer)
        Try
            ' Copies user, function ID and language into the Catalogue module before any launch,
            ' so it holds the same session values as this module.
            GarviLin.Catalogue.mdlCommon.gobjUser = mdlCommon.gobjUser
            GarviLin.Catalogue.mdlCommon.gFunctionID = mdlCommon.gFunctionID
            GarviLin.Catalogue.mdlCommon.gLang_tran = mdlCommon.gLang_tran
            Dim StartupPath As String = System.Windows.Forms.Application.StartupPath
            Dim psi As New ProcessStartInfo
            Dim obj As New Users_BLL
            Select Case idx
                Case 0
                    Process.Start(StartupPath + "\UniStudent\UniStudent.exe", mdlCommon.gobjUser.UserName)
                Case 1
                    Dim strUrl As String = obj.Load_PhanHe_URL("UniPortal")
                    ' An empty URL from the lookup falls back to localhost; cases 2, 3, 7, 8 and
                    ' 10 repeat this pattern with their own key.
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 2
                    Dim strUrl As String = obj.Load_PhanHe_URL("UniTeacher")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)

                Case 3
                    Dim strUrl As String = obj.Load_PhanHe_URL("UniSurvey")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 4
                    Process.Start(StartupPath + "\UniFees\UniFees.exe", mdlCommon.gobjUser.UserName)
                Case 5
                    ' Swaps backslashes for the platform's separator; on Windows the path is
                    ' unchanged.
                    Process.Start((StartupPath + "\UniMark\UniMark.exe").Replace("\"c, IO.Path.DirectorySeparatorChar), mdlCommon.gobjUser.UserName)
                Case 6
                    Process.Start(StartupPath + "\UniSchedule\UniSchedule.exe", mdlCommon.gobjUser.UserName)
                Case 7
                    Dim strUrl As String = obj.Load_PhanHe_URL("UniDorm")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 8
                    Dim strUrl As String = obj.Load_PhanHe_URL("UniExam")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 9
                    Process.Start((StartupPath + "\CyriTor\CYRITOR.exe").Replace("\"c, IO.Path.DirectorySeparatorChar), mdlCommon.gobjUser.UserName)

                Case 10
                    Dim strUrl As String = obj.Load_PhanHe_URL("UniQA")
                    If strUrl = "" Then
                        strUrl = "http://localhost"
                    End If
                    Process.Start(strUrl)
                Case 11
                    Process.Start((StartupPath + "\UniSystem\UniSystem.exe").Replace("\"c, IO.Path.DirectorySeparatorChar), mdlCommon.gobjUser.UserName)
            End Select

        Catch ex As Exception
            ' Any failure, such as a missing executable or a failed URL lookup, is shown as an
            ' information message and the main window stays open.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frm As New frmLogin
        frm.ShowDialog()
        ' Tag is expected to be set by the login form; any value other than 1 closes the main
        ' window during Load.
        If frm.Tag = 1 Then
            Loader = True
        Else
            Me.Close()
        End If
    End Sub


    Private Sub frmMainEvreNiaDALSAZO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                Dim frm As New frmPhanHe
                frm.ShowDialog()
        End Select
    End Sub

    Private Sub trvChuc_nang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Skips double-clicks that leave nothing selected; only the first selected item's index is
        ' used.
        If (ListView1.SelectedItems.Count > 0) Then
            Show_form(ListView1.SelectedItems(0).Index)
        End If
    End Sub
End Class
