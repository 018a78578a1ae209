''' <summary>
''' UniSystem's main window: logs in from the launcher's argument (AutoLogin) or through frmLogin,
''' then offers a menu of the forms the user's rights in subsystem 9 allow, one menu to a group of
''' rights, and opens each as a child window.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuMain As New MenuStrip
    Friend WithEvents staMain As New StatusStrip
    Friend lblPhienban As New ToolStripStatusLabel
    Friend lblUser As New ToolStripStatusLabel

    ''' <summary>The menu groups (ID_nhom_quyen of htQuyen) and their captions.</summary>
    Private ReadOnly mNhom As New Dictionary(Of Integer, String) From {
        {1, "Người dùng"}, {2, "Hệ thống"}, {3, "Đơn vị"}, {4, "Tài khoản cổng thông tin"}, {5, "Moodle"}, {6, "Dữ liệu điểm"}}

    Public Sub New()
        Text = "UniSystem - Quản trị hệ thống"
        IsMdiContainer = True
        Size = New Size(1280, 800)
        WindowState = FormWindowState.Maximized
        MainMenuStrip = mnuMain
        staMain.Items.AddRange(New ToolStripItem() {lblUser, lblPhienban})
        Controls.Add(mnuMain)
        Controls.Add(staMain)
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim args() As String = System.Environment.GetCommandLineArgs()
        Dim blnLogin As Boolean = False
        ' args(0) is the executable path, so the first real argument is taken as gautologin.
        If args.Length > 1 Then gautologin = args(1)

        Dim strPhienban As String = UCheckVersion()
        ' A version result of "1" ends the process at once, before any login.
        If strPhienban = "1" Then End
        lblPhienban.Text = "Phiên bản: " & strPhienban

        ' AutoLogin is tried only when an argument was given. If it fails, the normal login dialog
        ' still follows.
        If gautologin <> "" AndAlso AutoLogin(gautologin) Then blnLogin = True
        If Not blnLogin Then
            Dim mfrmLogin As New frmLogin
            mfrmLogin.ShowDialog()
            ' frmLogin sets Tag to 1 only after a correct password. Any other close leaves Tag
            ' unset, and the main window closes.
            If mfrmLogin.Tag = 1 Then blnLogin = True
        End If
        If blnLogin Then
            lblUser.Text = gobjUser.UserName & " - " & gobjUser.FullName
            Load_chuc_nang()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>One menu to each group of the user's rights, one item (Tag = ID_quyen) to each right.</summary>
    Public Sub Load_chuc_nang()
        ' Clearing first lets this be called again to rebuild the menu from scratch.
        mnuMain.Items.Clear()
        For i As Integer = 0 To gobjUser.Quyen.Count - 1
            Dim q As GarviLin.Entity.Entity.Quyen = gobjUser.Quyen.Quyen(i)
            ' Rights whose group has no entry in mNhom are all gathered under Chức năng.
            Dim caption As String = If(mNhom.ContainsKey(q.ID_nhom_quyen), mNhom(q.ID_nhom_quyen), "Chức năng")
            ' Menus are matched by caption, so each caption gets one top-level menu however many
            ' rights share it.
            Dim menu As ToolStripMenuItem = mnuMain.Items.OfType(Of ToolStripMenuItem).FirstOrDefault(Function(m) m.Text = caption)
            If menu Is Nothing Then
                menu = New ToolStripMenuItem(caption)
                mnuMain.Items.Add(menu)
            End If
            Dim item As New ToolStripMenuItem(q.Ten_quyen) With {.Tag = q.ID_quyen.ToString}
            ' The handler reads the ID back from the clicked item's Tag rather than the loop
            ' variable, so each item opens its own form.
            AddHandler item.Click, Sub(s As Object, ev As EventArgs) Show_form(CStr(CType(s, ToolStripMenuItem).Tag))
            menu.DropDownItems.Add(item)
        Next
        Dim mnuThoat As New ToolStripMenuItem("Thoát")
        ' Thoát is added after every group menu, so it stays last on the menu bar.
        AddHandler mnuThoat.Click, Sub(s As Object, ev As EventArgs) Me.Close()
        mnuMain.Items.Add(mnuThoat)
    End Sub

    ''' <summary>Opens the form of function FunctionID as a child window, or brings it forward.</summary>
    Public Sub Show_form(ByVal FunctionID As String)
        Dim mForm As Form = Nothing
        ' An unknown ID leaves mForm as Nothing, and nothing opens.
        Select Case FunctionID
            Case "901" : mForm = New frmVaiTroList
            Case "902" : mForm = New frmUsersList
            Case "903" : mForm = New frmChangePassword
            Case "911" : mForm = New frmThamSoHeThong
            Case "912" : mForm = New frmThamSoQuyChe
            Case "913" : mForm = New frmSaoLuuDuLieu
            Case "914" : mForm = New frmFieldManager
            Case "921" : mForm = New frmDanhSachDonVi
            Case "922" : mForm = New frmDanhSachPhongBan
            Case "931" : mForm = New frmUserGiaoVienList
            Case "932" : mForm = New frmUserSinhVien
            Case "941" : mForm = New frmMoodleUserSinhVien
            Case "942" : mForm = New frmMoodleUserGiangVien
            Case "943" : mForm = New frmMoodleUserTeacherRegisterCourse
            Case "944" : mForm = New frmMoodleUserStudentReportGrades
            Case "951" : mForm = New frmKhoaDulieuDiemThiLopHC
        End Select
        If mForm Is Nothing Then Return
        ' The new instance is built before this check. If a child with the same Name is already
        ' open, that child is brought forward and the new instance is dropped.
        For Each child As Form In Me.MdiChildren
            If child.Name = mForm.Name Then
                child.Select()
                Return
            End If
        Next
        ' gFunctionID is set before Show so that the new form's Load sees its own function ID.
        gFunctionID = CInt(FunctionID)
        ' The Tag lets MdiChildActivate restore gFunctionID when the user switches windows.
        mForm.Tag = FunctionID
        mForm.MdiParent = Me
        mForm.WindowState = FormWindowState.Maximized
        mForm.Show()
    End Sub

    Private Sub frmMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate
        If Me.ActiveMdiChild IsNot Nothing AndAlso Me.ActiveMdiChild.Tag IsNot Nothing Then
            ' For example, activating the 911 window after working in 902 sets gFunctionID back to
            ' 911.
            gFunctionID = CInt(Me.ActiveMdiChild.Tag)
        End If
    End Sub
End Class
