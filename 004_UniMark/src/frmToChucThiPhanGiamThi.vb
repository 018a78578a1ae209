' Lets a user assign up to four invigilators to each room of one exam by dragging a teacher from
' the teacher grid (fgGiaoVien, filtered by the department combo) onto a slot column of the room
' grid (fgLop). The overloaded ShowDialog must run first: it stores the business object and exam
' ID that the Load handler needs to bind the room grid. A mouse press records the source cell, a
' mouse move starts the drag and caches the teacher in form fields, and the drop handler checks
' for conflicts and writes the ID and name into the slot. Save writes every room row back through
' the business object and closes the form.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports C1.Win.C1FlexGrid


Public Class frmToChucThiPhanGiamThi
    ''' <summary>
    ''' Set to True once both grids are bound in the Load handler.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Backing field of the Save property; it becomes True only after every room row has been
    ''' written without an exception.
    ''' </summary>
    Private mSave As Boolean = False

    ''' <summary>
    ''' Grid cell where the mouse was pressed in the teacher grid; -1 from a hit test outside the
    ''' cells means there is no drag source.
    ''' </summary>
    Dim dndMouseDownRow As Integer
    Dim dndMouseDownCol As Integer
    ''' <summary>
    ''' Teacher ID and name cached when a drag starts; the drop handler reads these fields rather
    ''' than the drag payload.
    ''' </summary>
    Dim ID_cb As Integer = 0
    Dim Ho_ten As String = ""
    ''' <summary>
    ''' True from the start of a drag until the drop handler finishes, so only drags started from
    ''' the teacher grid are accepted.
    ''' </summary>
    Dim Drop As Boolean = False

    Dim mclsGV As GiaoVien_BLL
    Dim mclsThi As TochucThi_BLL
    ''' <summary>
    ''' Exam context: the date comes from ShowDialog, while shift and start period are overwritten
    ''' from each dropped row.
    ''' </summary>
    Dim mID_thi As Integer = 0
    Dim mNgay_thi As Date
    Dim mCa_thi As Integer
    Dim msCa_thi As String
    Dim mTu_tiet As Integer
    Public mHoc_ky As Integer
    Public mNam_hoc As String

    ''' <summary>
    ''' Shadows the base ShowDialog so the caller can pass the exam ID and the business object that
    ''' already holds it. If Tim_idx returns a negative index, the date, shift and period keep their
    ''' defaults. The modal show raises Load, which uses mclsThi, so both fields must be set before
    ''' MyBase.ShowDialog runs.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_thi As Integer, ByVal clsThi As TochucThi_BLL)
        mclsThi = clsThi
        mID_thi = ID_thi
        Dim idx As Integer = mclsThi.Tim_idx(ID_thi)
        If idx >= 0 Then

            mNgay_thi = mclsThi.ToChucThi(idx).Ngay_thi
            mCa_thi = mclsThi.ToChucThi(idx).Ca_thi
            mTu_tiet = mclsThi.ToChucThi(idx).Tu_tiet
        End If
        MyBase.ShowDialog()
    End Sub


    ''' <summary>
    ''' Fills the department combo and selects its first item, which raises the handler that reloads
    ''' the teacher grid for that department. Errors are shown in a message box instead of being
    ''' raised.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            'Load bộ môn
            Dim cls As New DanhMuc_BLL
            Dim tblDonVi As New DataTable

            tblDonVi = cls.DanhMuc_Load("tkbBoMon", "ID_bm", "Bo_mon")
            FillCombo(Me.cmbID_bm, tblDonVi)
            If Me.cmbID_bm.Items.Count > 0 Then
                Me.cmbID_bm.SelectedIndex = 0
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Scans every room row in the grid, including unsaved edits and the target row itself. It
    ''' returns False if ID_cb is already in giam_thi1, 2, 3 or 4 of a row with the same shift text and
    ''' start period. Values are compared as strings, so a DBNull cell reads as "" and never
    ''' matches.
    ''' </summary>
    Private Function ValidateTrungGiaoVien(ByVal ID_cb As Integer, ByVal Ca_thi As String, ByVal Tu_tiet As Integer) As Boolean
        Dim tbl As DataTable = fgLop.DataSource.Table
        For i As Integer = 0 To tbl.Rows.Count - 1
            If tbl.Rows(i).Item("ID_giam_thi1").ToString = ID_cb.ToString And tbl.Rows(i).Item("Ca_thi").ToString = Ca_thi.ToString And tbl.Rows(i).Item("Tu_tiet").ToString = Tu_tiet.ToString Then
                Return False
            ElseIf tbl.Rows(i).Item("ID_giam_thi2").ToString = ID_cb.ToString And tbl.Rows(i).Item("Ca_thi").ToString = Ca_thi.ToString And tbl.Rows(i).Item("Tu_tiet").ToString = Tu_tiet.ToString Then
                Return False
            ElseIf tbl.Rows(i).Item("ID_giam_thi3").ToString = ID_cb.ToString And tbl.Rows(i).Item("Ca_thi").ToString = Ca_thi.ToString And tbl.Rows(i).Item("Tu_tiet").ToString = Tu_tiet.ToString Then
                Return False
            ElseIf tbl.Rows(i).Item("ID_giam_thi4").ToString = ID_cb.ToString And tbl.Rows(i).Item("Ca_thi").ToString = Ca_thi.ToString And tbl.Rows(i).Item("Tu_tiet").ToString = Tu_tiet.ToString Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Form-level Delete handler. It clears combo boxes, then clears one invigilator slot across
    ''' the selected rows when the selection's right edge is column 17, 18, 19 or 20 (slots 1 to 4).
    ''' The slot is cleared by writing ID 0 and an empty name, so a later save stores 0 rather than
    ''' DBNull.
    ''' </summary>
    Private Sub frmPhanPhongHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Delete Then
            Dim i As Integer    'Ho tro xoa du lieu cua moot vung nhu EXCEL
            If fgLop.Selection.RightCol = 17 Then
                For i = fgLop.Selection.TopRow To fgLop.Selection.BottomRow
                    fgLop.Item(i, "ID_giam_thi1") = 0
                    fgLop.Item(i, "Ten_giam_thi1") = ""
                Next
            End If
            If fgLop.Selection.RightCol = 18 Then
                For i = fgLop.Selection.TopRow To fgLop.Selection.BottomRow
                    fgLop.Item(i, "ID_giam_thi2") = 0
                    fgLop.Item(i, "Ten_giam_thi2") = ""
                Next
            End If
            If fgLop.Selection.RightCol = 19 Then
                For i = fgLop.Selection.TopRow To fgLop.Selection.BottomRow
                    fgLop.Item(i, "ID_giam_thi3") = 0
                    fgLop.Item(i, "Ten_giam_thi3") = ""
                Next
            End If
            If fgLop.Selection.RightCol = 20 Then
                For i = fgLop.Selection.TopRow To fgLop.Selection.BottomRow
                    fgLop.Item(i, "ID_giam_thi4") = 0
                    fgLop.Item(i, "Ten_giam_thi4") = ""
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the teacher grid starts with the list for department ID 0, and the room
    ''' grid is bound to the default view of the exam's room table. That binding is what
    ''' ValidateTrungGiaoVien and Save read through DataSource.Table.
    ''' </summary>
    Private Sub frmPhanPhongHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mclsGV = New GiaoVien_BLL
        LoadComboBox()

        Flexgrid_setup(fgLop)
        Format_fix_region(fgLop)

        Flexgrid_setup(fgGiaoVien)
        Format_fix_region(fgGiaoVien)
        fgGiaoVien.DataSource = mclsGV.DanhSachGiaoVien_BoMon(0)
        FormatFlexGridGiamThi()
        fgLop.DataSource = mclsThi.DanhSachPhongThi(mID_thi).DefaultView
        FormatFlexGridLop()
        Loader = True

        ' Applies access rights to the Save button only.
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient (90 degrees) from gBgColor1 to gBgColor2 across the whole form,
    ''' creating a new brush on every paint and disposing it.
    ''' </summary>
    Private Sub frmPhanPhongHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim MyRect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim LBrush As New System.Drawing.Drawing2D.LinearGradientBrush(MyRect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(LBrush, 0, 0, Me.Width, Me.Height)
        LBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Reloads the teacher grid when the department changes. With no selected value the ID stays 0,
    ''' and the grid is rebuilt because rebinding resets the column layout.
    ''' </summary>
    Private Sub cmbID_nha_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_bm.SelectedIndexChanged
        Try
            Dim ID_bm As Integer = 0
            If Not cmbID_bm.SelectedValue Is Nothing Then
                ID_bm = CType(cmbID_bm.SelectedValue, Integer)
            End If
            fgGiaoVien.DataSource = mclsGV.DanhSachGiaoVien_BoMon(ID_bm)
            FormatFlexGridGiamThi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Walks every row of the underlying table, not only rows visible in the view, and sends one
    ''' ToChucThiPhong per room to Update_ToChucThiPhong, keyed by ID_phong_thi. Any exception, such
    ''' as a DBNull in a column converted to Integer, stops the loop. Rows before it are already
    ''' written, Save stays False and the form stays open.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim tbl As DataTable = fgLop.DataSource.Table
            For i As Integer = 0 To tbl.Rows.Count - 1
                Dim objToChucThiPhong As New ToChucThiPhong
                Dim ID_phong_thi As Integer = tbl.Rows(i).Item("ID_phong_thi")
                objToChucThiPhong.ID_phong_thi = tbl.Rows(i).Item("ID_phong_thi")
                objToChucThiPhong.ID_thi = tbl.Rows(i).Item("ID_thi")
                objToChucThiPhong.ID_phong = tbl.Rows(i).Item("ID_phong")
                objToChucThiPhong.Ten_phong = tbl.Rows(i).Item("Ten_phong")
                objToChucThiPhong.So_sv = tbl.Rows(i).Item("So_sv")
                objToChucThiPhong.Gio_thi = tbl.Rows(i).Item("Gio_thi")
                objToChucThiPhong.ID_giam_thi1 = tbl.Rows(i).Item("ID_giam_thi1")
                objToChucThiPhong.ID_giam_thi2 = tbl.Rows(i).Item("ID_giam_thi2")
                objToChucThiPhong.ID_giam_thi3 = tbl.Rows(i).Item("ID_giam_thi3")
                objToChucThiPhong.ID_giam_thi4 = tbl.Rows(i).Item("ID_giam_thi4")
                mclsThi.Update_ToChucThiPhong(objToChucThiPhong, ID_phong_thi)
            Next
            Save = True
            Thongbao("Đã lưu thành công ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Gives both grids the same look: 25-pixel rows, bold 10-point header cells and regular
    ''' 11-point body cells, all centered with sandy-brown borders.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1FlexGrid)
        'Chinh cot theo chieu cao , phu hop voi nhung dong font chu khac nhau
        fg.Rows.DefaultSize = 25
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter

        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        fg.Styles.Normal.TextAlign = TextAlignEnum.CenterCenter

    End Sub

    ''' <summary>
    ''' Adds the named cell style "ThiLai_Style" (red text on light gray). Set_Style looks it up by
    ''' that name, so this must run on a grid first.
    ''' </summary>
    Public Sub Flexgrid_setup(ByVal fg As C1FlexGrid)

        Dim ThiLai_Font As Font = New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim style As CellStyle = fg.Styles.Add("ThiLai_Style")
        style.BackColor = Color.LightGray
        style.Border.Color = Color.Gray
        style.ForeColor = Color.Red
        style.Font = ThiLai_Font
        style.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' From column 12 onward, applies ThiLai_Style to body cells in columns whose name starts with
    ''' "M" when the cell holds "F" or "0". Example: a column "M1" holding "F" gets the style; one
    ''' holding "7" does not.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1FlexGrid)
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For j As Integer = 12 To fg.Cols.Count - 1
                If (Mid(fg.Cols(j).Name, 1, 1) = "M" And fg.Item(i, j).ToString <> "") And (fg.Item(i, j).ToString = "F" Or fg.Item(i, j).ToString = "0") Then
                    fg.SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                End If
            Next

        Next
    End Sub


    ''' <summary>
    ''' Sets captions and widths of the room grid. Width 0 hides the ID columns, but their values
    ''' stay in the table that is used for saving and for the conflict checks. If a named column is
    ''' absent, Cols throws, and the remaining formatting is skipped after the message.
    ''' </summary>
    Private Sub FormatFlexGridLop()
        Try
            fgLop.AllowMerging = AllowMergingEnum.Free
            fgLop.Rows.Fixed = 1
            fgLop.Cols.Fixed = 1
            fgLop.Styles.Fixed.WordWrap = True
            fgLop.Cols("Ten_mon").Caption = "Học phần"
            fgLop.Cols("Ten_phong").Caption = "Phòng thi"
            fgLop.Cols("Ten_giam_thi1").Caption = "Tên giám thị 1"
            fgLop.Cols("Ten_giam_thi2").Caption = "Tên giám thị 2"
            fgLop.Cols("Ten_giam_thi3").Caption = "Tên giám thị 3"
            fgLop.Cols("Ten_giam_thi4").Caption = "Tên giám thị 4"
            fgLop.Cols("So_sv").Caption = "Số sinh viên"
            fgLop.Cols("Ca_thi").Caption = "Ca thi"
            fgLop.Cols("Tu_tiet").Caption = "Từ tiết"
            fgLop.Cols("Den_tiet").Caption = "Đến tiết"
            fgLop.Cols("Gio_thi").Caption = "Giờ thi"

            fgLop.Rows(0).Height = 60

            fgLop.Cols("ID_phong").Width = 0
            fgLop.Cols("ID_phong_thi").Width = 0
            fgLop.Cols("ID_thi").Width = 0
            fgLop.Cols("ID_giam_thi1").Width = 0
            fgLop.Cols("ID_giam_thi2").Width = 0
            fgLop.Cols("ID_giam_thi3").Width = 0
            fgLop.Cols("ID_giam_thi4").Width = 0
            fgLop.Cols("Ten_mon").Width = 120
            fgLop.Cols("Ten_phong").Width = 60
            fgLop.Cols("Ten_giam_thi1").Width = 100
            fgLop.Cols("Ten_giam_thi2").Width = 100
            fgLop.Cols("Ten_giam_thi3").Width = 100
            fgLop.Cols("Ten_giam_thi4").Width = 100
            fgLop.Cols("So_sv").Width = 0
            fgLop.Cols("Dot_thi").Width = 0
            fgLop.Cols("Ngay_thi").Width = 0
            fgLop.Cols("Ca_thi").Width = 60
            fgLop.Cols("Ca_thi").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("Tu_tiet").Width = 40
            fgLop.Cols("Tu_tiet").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("Den_tiet").Width = 40
            fgLop.Cols("Den_tiet").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("Gio_thi").Width = 60
            fgLop.Cols("Gio_thi").TextAlign = TextAlignEnum.CenterCenter
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Hides every non-fixed column of the teacher grid, then shows only the staff code and full
    ''' name. ID_cb stays hidden but is still read when a drag starts.
    ''' </summary>
    Private Sub FormatFlexGridGiamThi()
        Try
            fgGiaoVien.AllowMerging = AllowMergingEnum.Free
            fgGiaoVien.Rows.Fixed = 1
            fgGiaoVien.Cols.Fixed = 1

            fgGiaoVien.Rows(0).Height = 40

            For i As Integer = 1 To fgGiaoVien.Cols.Count - 1
                fgGiaoVien.Cols(i).Visible = False
            Next
            fgGiaoVien.Cols("Ma_cb").Visible = True
            fgGiaoVien.Cols("Ho_ten").Visible = True
            fgGiaoVien.Cols("Ho_ten").Caption = "Họ tên"
            fgGiaoVien.Cols("Ma_cb").Caption = "Mã cán bộ"

            fgGiaoVien.Cols("Ma_cb").Width = 80
            fgGiaoVien.Cols("Ho_ten").Width = 160
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the caller learn after the dialog closes whether the assignments were saved.
    ''' </summary>
    Public Property Save() As Boolean
        Get
            Return mSave
        End Get
        Set(ByVal Value As Boolean)
            mSave = Value
        End Set
    End Property

    ''' <summary>
    ''' Records which teacher-grid cell was pressed, so MouseMove can tell a real drag from a click.
    ''' </summary>
    Private Sub fgGiaoVien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgGiaoVien.MouseDown
        Try
            Dim ht As HitTestInfo = fgGiaoVien.HitTest(e.X, e.Y)
            dndMouseDownRow = ht.Row
            dndMouseDownCol = ht.Column
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a drag only while the left button is held and the pointer has left the cell where it
    ''' was pressed. The teacher in the pressed row is cached in ID_cb and Ho_ten, and the payload
    ''' string is built as "ID-name", for example "15-" followed by the name for ID 15.
    ''' </summary>
    Private Sub fgGiaoVien_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgGiaoVien.MouseMove
        Try
            Dim ht As HitTestInfo = fgGiaoVien.HitTest(e.X, e.Y)
            If e.Button = MouseButtons.Left Then
                If dndMouseDownRow = -1 OrElse dndMouseDownCol = -1 OrElse _
                   (ht.Row = dndMouseDownRow AndAlso ht.Column = dndMouseDownCol) Then
                    Return
                End If
                ID_cb = fgGiaoVien.Item(dndMouseDownRow, "ID_cb")
                Ho_ten = fgGiaoVien.Item(dndMouseDownRow, "Ho_ten")
                Drop = True
                Me.DoDragDrop(ID_cb.ToString & "-" & Ho_ten.ToString, DragDropEffects.Copy)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' e.X and e.Y are screen coordinates, so they are converted to grid client coordinates before
    ''' the hit test. Row 0 is the header, so only body rows with an active drag are handled.
    ''' </summary>
    Private Sub fgLop_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles fgLop.DragDrop
        Dim pos As Point = New Point(e.X, e.Y)
        Dim ht As HitTestInfo = fgLop.HitTest(fgLop.PointToClient(pos).X, fgLop.PointToClient(pos).Y)
        Dim Col As Integer = fgLop.HitTest(fgLop.PointToClient(pos).X, fgLop.PointToClient(pos).Y).Column
        Dim So_sv As Integer
        If ht.Row > 0 And Drop = True Then
            So_sv = fgLop.Item(ht.Row, "So_sv")

            ' Maps the row's shift text to a number: "Ca Sáng" gives 0, "Ca Chiều" gives 1 and any
            ' other text gives 2. The local check uses the text, while the business-layer checks
            ' use the number.
            If fgLop.Item(ht.Row, "Ca_thi") = "Ca Sáng" Then
                mCa_thi = 0
            ElseIf fgLop.Item(ht.Row, "Ca_thi") = "Ca Chiều" Then
                mCa_thi = 1
            Else
                mCa_thi = 2
            End If

            msCa_thi = fgLop.Item(ht.Row, "Ca_thi")
            mTu_tiet = fgLop.Item(ht.Row, "Tu_tiet")

            ' Only for these two unit codes, it rejects a teacher who has a class on the exam
            ' date's weekday at the row's start period; the same period is passed as both the
            ' start and the end.
            If gDon_vi_su_dung = "TALTENOR" Or gDon_vi_su_dung = "FENDATEC" Then
                Dim weekday As Integer = GetWeekDay(mNgay_thi.DayOfWeek.ToString)
                If mclsThi.ValidateTrungGiaoVienLichHoc(ID_cb, mNgay_thi, weekday, mCa_thi, mTu_tiet, mTu_tiet) Then
                    Thongbao("Giáo viên này đã dạy tại thời điểm này, nên không phân được lịch coi thi nữa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If
            End If

            ' Both the in-grid check, which covers unsaved edits, and the business-layer check on
            ' date, shift and period must pass. The slot is chosen by drop column: 17 writes slot
            ' 1, 18 slot 2, 19 slot 3 and 20 slot 4. A drop on any other column writes nothing and
            ' shows no message.
            If ValidateTrungGiaoVien(ID_cb, msCa_thi, mTu_tiet) And mclsThi.ValidateTrungGiaoVien(ID_cb, mNgay_thi, mCa_thi, mTu_tiet) Then
                If Col = 17 Then
                    fgLop.Item(ht.Row, "ID_giam_thi1") = ID_cb
                    fgLop.Item(ht.Row, "Ten_giam_thi1") = Ho_ten
                End If
                If Col = 18 Then
                    fgLop.Item(ht.Row, "ID_giam_thi2") = ID_cb
                    fgLop.Item(ht.Row, "Ten_giam_thi2") = Ho_ten
                End If
                If Col = 19 Then
                    fgLop.Item(ht.Row, "ID_giam_thi3") = ID_cb
                    fgLop.Item(ht.Row, "Ten_giam_thi3") = Ho_ten
                End If
                If Col = 20 Then
                    fgLop.Item(ht.Row, "ID_giam_thi4") = ID_cb
                    fgLop.Item(ht.Row, "Ten_giam_thi4") = Ho_ten
                End If
                Drop = False
            Else
                Thongbao("Tại thời điểm này, Giám thị này đã được phân thi rồi, bạn chọn giám thị khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Drop = False
        End If
    End Sub

    ''' <summary>
    ''' Always allows Copy, which matches the effect offered by DoDragDrop; without it the grid
    ''' would not accept the drop.
    ''' </summary>
    Private Sub fgLop_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgLop.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Grid-level Delete handler: when the selection's right edge is column 8, it resets ID_cb to 0
    ''' and Ho_ten to empty for each selected row.
    ''' </summary>
    Private Sub fgLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgLop.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim i As Integer    'Ho tro xoa du lieu cua moot vung nhu EXCEL
            If fgLop.Selection.RightCol = 8 Then
                For i = fgLop.Selection.TopRow To fgLop.Selection.BottomRow
                    fgLop.Item(i, "ID_cb") = 0
                    fgLop.Item(i, "Ho_ten") = ""
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the room grid (fgLop) with its assigned invigilators to the file chosen in the
    ''' dialog. Cancelling writes nothing, and the cursor is restored in every case because both
    ''' levels of errors are caught.
    ''' </summary>
    Private Sub cmdExcelGiaoVienDaGan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcelGiaoVienDaGan.Click
        Cursor = Cursors.WaitCursor
        Try
            Try
                Dim cls As New SaveFileDialog
                With cls
                    .Filter = "Tệp Excel|*.xls|Tệp Excel 2007|*.xlsx"
                    .FilterIndex = 1
                End With
                If cls.ShowDialog = Windows.Forms.DialogResult.OK Then
                    fgLop.SaveExcel(cls.FileName, CStr(3), CType(83, FileFlags))
                    Thongbao("Đã xuất dữ liệu ra file excel thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the teacher grid (fgGiaoVien), using the same save dialog and error handling as the
    ''' room-grid export.
    ''' </summary>
    Private Sub cmdExcel_phong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel_phong.Click
        Cursor = Cursors.WaitCursor
        Try
            Try
                Dim cls As New SaveFileDialog
                With cls
                    .Filter = "Tệp Excel|*.xls|Tệp Excel 2007|*.xlsx"
                    .FilterIndex = 1
                End With
                If cls.ShowDialog = Windows.Forms.DialogResult.OK Then
                    fgGiaoVien.SaveExcel(cls.FileName, CStr(3), CType(83, FileFlags))
                    Thongbao("Đã xuất dữ liệu ra file excel thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Turns the English day name produced by DayOfWeek.ToString into a 1 to 7 number starting at
    ''' Sunday, as passed to ValidateTrungGiaoVienLichHoc. For example, "Wednesday" gives 4, and any
    ''' unmatched text gives -1.
    ''' </summary>
    Public Function GetWeekDay(ByVal strWeekDay As String) As Integer
        ' Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday.
        Select Case strWeekDay
            Case "Sunday"
                Return 1
            Case "Monday"
                Return 2
            Case "Tuesday"
                Return 3
            Case "Wednesday"
                Return 4
            Case "Thursday"
                Return 5
            Case "Friday"
                Return 6
            Case "Saturday"
                Return 7
        End Select
        Return -1
    End Function
End Class
