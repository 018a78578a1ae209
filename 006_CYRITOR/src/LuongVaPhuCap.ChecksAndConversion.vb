' Validates the salary, allowance, salary-history and allowance-history input panels of this
' control, and turns data rows into salary, allowance and salary-history entity objects. Each
' check method follows the same sequence. It disposes ErrorProvider1, applies its rules in a fixed
' order, and marks each failing control through SetErrPro. It also remembers the first failing
' control, then either returns True or beeps, shows one message and focuses that control. The
' converters copy a column into the entity only when the column's text is non-empty, so a null
' column leaves the property at its default. Any failure is passed on to the caller.
Imports GarviLin.UniCommon
Imports CYRITOR.UniCommon
Imports GarviLin.UniCommon.mdlCommon
Imports GarviLin.UniDate
Imports GarviLin.Catalogue

Partial Public Class LuongVaPhuCap
    Inherits System.Windows.Forms.UserControl

#Region "Methods"

    ''' <summary>
    ''' Kiểm tra dữ liệu Lương và quá trình có đúng theo yêu cầu
    ''' </summary>
    Private Function CheckInputData() As Boolean
        ' Holds the first control that fails a rule, so the order of the checks below decides
        ' which control gets focus. For example, if both the scale combo and the coefficient box
        ' fail, focus goes to cmbNgach_luong because it is checked first.
        Dim Control As Control = Nothing
        ' Disposes the provider left from an earlier check before this run marks any controls;
        ' SetErrPro is handed the same field for every failing control.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        ' A negative SelectedValue counts as no scale chosen; the comparison is made against the
        ' combo's value object.
        If cmbNgach_luong.SelectedValue < 0 Then
            SetErrPro(cmbNgach_luong, ErrorProvider1, "Bạn hãy nhập ngạch lương !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = cmbNgach_luong
        End If
        ' Step uses the same negative-value rule as the scale combo.
        If cmbBac_luong.SelectedValue < 0 Then
            SetErrPro(cmbBac_luong, ErrorProvider1, "Bạn hãy nhập bậc lương !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = cmbBac_luong
        End If
        ' Only empty text is rejected for the percentage here; unlike the coefficient, its content
        ' is not tested as a number in this check.
        If txtPhan_tram_huong_luong.Text = "" Then
            SetErrPro(txtPhan_tram_huong_luong, ErrorProvider1, "Bạn hãy nhập phần trăm hưởng !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtPhan_tram_huong_luong
        End If
        ' The ElseIf keeps one message per field: empty text gets the "enter" message, and only
        ' non-empty text reaches the numeric test.
        If txtHe_so_luong.Text = "" Then
            SetErrPro(txtHe_so_luong, ErrorProvider1, "Bạn hãy nhập hệ số lương !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtHe_so_luong
        ElseIf IsNumeric(txtHe_so_luong.Text) = False Then
            SetErrPro(txtHe_so_luong, ErrorProvider1, "Bạn hãy nhập hệ số lương là kiểu sô !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtHe_so_luong
        End If

        ' Checked reflects the picker's check box; an unchecked picker means no date was given,
        ' whatever date it displays.
        If Not dtpNgay_huong_luong.Checked Then
            SetErrPro(dtpNgay_huong_luong, ErrorProvider1, "Bạn hãy nhập ngày hưởng lương !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = dtpNgay_huong_luong
        End If
        If Not dtpNgay_xet_luong_lan_sau.Checked Then
            SetErrPro(dtpNgay_xet_luong_lan_sau, ErrorProvider1, "Bạn hãy nhập ngày xét lương lần sau !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = dtpNgay_xet_luong_lan_sau
        End If
        ' Salary amount is optional: empty text passes, but any other text must be numeric once
        ' trimmed. For example, "   " is not empty, trims to "", and IsNumeric("") is False, so a
        ' box of only spaces fails.
        If txtTien_luong.Text <> "" AndAlso Not IsNumeric(txtTien_luong.Text.Trim) Then
            SetErrPro(txtTien_luong, ErrorProvider1, "Tiền lương phải là một số!", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtTien_luong
        End If
        ' Over-frame percentage follows the same optional-but-numeric rule as the salary amount.
        If txtPhan_tram_vuot_khung.Text <> "" AndAlso Not IsNumeric(txtPhan_tram_vuot_khung.Text.Trim) Then
            SetErrPro(txtPhan_tram_vuot_khung, ErrorProvider1, "Phần trăm vượt khung phải là một số!", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtPhan_tram_vuot_khung
        End If
        ' True is returned only when no rule above set Control, i.e. every rule passed.
        If (Control Is Nothing) Then
            Return True
        Else
            ' On failure the user gets a single beep and one summary message for all marked
            ' controls, not one message per field.
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Setting the function name and exiting returns False, the same as Return False.
            CheckInputData = False
            ' Focus moves to the first failing control in rule order, not to the last one marked.
            Control.Focus()
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Kiểm tra dữ liệu Phụ cấp có đúng theo yêu cầu
    ''' </summary>
    Private Function CheckInputData_PhuCap(ByVal Add As Boolean) As Boolean
        ' Add selects the rule set: when it is True the allowance start date is also required,
        ' when False that date is not checked at all.
        Dim Control As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        ' A negative SelectedValue means no allowance type was chosen.
        If cmbLoai_phu_cap.SelectedValue < 0 Then
            SetErrPro(cmbLoai_phu_cap, ErrorProvider1, "Bạn hãy nhập loại phụ cấp !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = cmbLoai_phu_cap
        End If
        ' Empty text fails, and so does text made only of spaces or trimmed text that is not a
        ' number.
        If txtTien_phu_cap.Text.Trim = "" OrElse Not IsNumeric(txtTien_phu_cap.Text.Trim) Then
            SetErrPro(txtTien_phu_cap, ErrorProvider1, "Bạn phải nhập số tiền phụ cấp hoặc bạn đã nhập sai!", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtTien_phu_cap
        End If
        ' With Add False an unchecked start-date picker passes, so only the type and amount rules
        ' apply.
        If Add Then
            If Not dtpNgay_huong_phu_cap.Checked Then
                SetErrPro(dtpNgay_huong_phu_cap, ErrorProvider1, "Bạn hãy nhập ngày hưởng phụ cấp !", ErrorIconAlignment.MiddleLeft)
                If Control Is Nothing Then Control = dtpNgay_huong_phu_cap
            End If
        End If
        ' Returns True only when neither the type, amount nor (when Add is set) date rule failed.
        If (Control Is Nothing) Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData_PhuCap = False
            Control.Focus()
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Kiểm tra dữ liệu Lương Quá trình có đúng theo yêu cầu
    ''' </summary>
    Private Function CheckInputData_LuongQuaTrinh() As Boolean
        ' Control keeps the first failing history control for the focus step at the end.
        Dim Control As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        ' Both Is Nothing and the negative value mark the combo as unset. Or evaluates both sides,
        ' so the comparison is still made when SelectedValue is Nothing.
        If cmbNgach_luong_qua_trinh.SelectedValue Is Nothing Or cmbNgach_luong_qua_trinh.SelectedValue < 0 Then
            SetErrPro(cmbNgach_luong_qua_trinh, ErrorProvider1, "Bạn hãy nhập ngạch lương quá trình !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = cmbNgach_luong_qua_trinh
        End If
        ' Grade combo uses the same two-part test as the scale combo above.
        If cmbBac_luong_qua_trinh.SelectedValue Is Nothing Or cmbBac_luong_qua_trinh.SelectedValue < 0 Then
            SetErrPro(cmbBac_luong_qua_trinh, ErrorProvider1, "Bạn hãy nhập bậc lương quá trình !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = cmbBac_luong_qua_trinh
        End If
        ' Coefficient is required and must be numeric; ElseIf keeps a single message for empty
        ' text.
        If txtHe_so_luong_qua_trinh.Text = "" Then
            SetErrPro(txtHe_so_luong_qua_trinh, ErrorProvider1, "Bạn hãy nhập hệ số lương !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtHe_so_luong_qua_trinh
        ElseIf IsNumeric(txtHe_so_luong_qua_trinh.Text) = False Then
            SetErrPro(txtHe_so_luong_qua_trinh, ErrorProvider1, "Bạn hãy nhập hệ số kiểu số !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtHe_so_luong_qua_trinh
        End If
        ' In this history check the percentage must be both present and numeric.
        If txtPhan_tram_huong_luong_qua_trinh.Text = "" Then
            SetErrPro(txtPhan_tram_huong_luong_qua_trinh, ErrorProvider1, "Bạn hãy nhập phần trăm hưởng lương !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtPhan_tram_huong_luong_qua_trinh
        ElseIf IsNumeric(txtPhan_tram_huong_luong_qua_trinh.Text) = False Then
            SetErrPro(txtPhan_tram_huong_luong_qua_trinh, ErrorProvider1, "Bạn hãy nhập phần trăm hưởng kiểu số !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtPhan_tram_huong_luong_qua_trinh
        End If
        ' Both the start and end pickers must be checked; each one is tested on its own.
        If Not dtpTu_ngay_luong_qua_trinh.Checked Then
            SetErrPro(dtpTu_ngay_luong_qua_trinh, ErrorProvider1, "Bạn hãy nhập từ ngày lương !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = dtpTu_ngay_luong_qua_trinh
        End If
        If Not dtpDen_ngay_luong_qua_trinh.Checked Then
            SetErrPro(dtpDen_ngay_luong_qua_trinh, ErrorProvider1, "Bạn hãy nhập đến ngày lương !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = dtpDen_ngay_luong_qua_trinh
        End If
        ' History amount is optional; non-empty text must be numeric after trimming.
        If txtSo_tien_luong_qua_trinh.Text <> "" AndAlso Not IsNumeric(txtSo_tien_luong_qua_trinh.Text.Trim) Then
            SetErrPro(txtSo_tien_luong_qua_trinh, ErrorProvider1, "Bạn phải nhập số tiền lương quá trình là một số!", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtSo_tien_luong_qua_trinh
        End If
        ' True only when every history rule passed.
        If (Control Is Nothing) Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData_LuongQuaTrinh = False
            Control.Focus()
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Kiểm tra dữ liệu Phụ cấp Quá trình có đúng theo yêu cầu
    ''' </summary>
    Private Function CheckInputData_PhuCapQuaTrinh() As Boolean
        ' Only three rules apply to allowance history: type, amount and start date.
        Dim Control As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        ' A negative SelectedValue means no allowance-history type was chosen.
        If cmbLoai_phu_cap_qua_trinh.SelectedValue < 0 Then
            SetErrPro(cmbLoai_phu_cap_qua_trinh, ErrorProvider1, "Bạn hãy nhập loại phụ cấp quá trình !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = cmbLoai_phu_cap_qua_trinh
        End If
        ' Amount is required and must be numeric; empty text reports the "enter" message rather
        ' than the numeric one.
        If txtThanh_tien_phu_cap_qua_trinh.Text = "" Then
            SetErrPro(txtThanh_tien_phu_cap_qua_trinh, ErrorProvider1, "Bạn hãy nhập thành tiền phụ cấp quá trình !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtThanh_tien_phu_cap_qua_trinh
        ElseIf IsNumeric(txtThanh_tien_phu_cap_qua_trinh.Text) = False Then
            SetErrPro(txtThanh_tien_phu_cap_qua_trinh, ErrorProvider1, "Bạn hãy nhập thành tiền kiểu số !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = txtThanh_tien_phu_cap_qua_trinh
        End If
        ' Only the start picker is required here; no end-date rule is applied.
        If Not dtpTu_ngay_phu_cap_qua_trinh.Checked Then
            SetErrPro(dtpTu_ngay_phu_cap_qua_trinh, ErrorProvider1, "Bạn hãy nhập từ phụ cấp quá trình !", ErrorIconAlignment.MiddleLeft)
            If Control Is Nothing Then Control = dtpTu_ngay_phu_cap_qua_trinh
        End If
        ' True only when type, amount and start date all passed.
        If (Control Is Nothing) Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData_PhuCapQuaTrinh = False
            Control.Focus()
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Builds a Luong entity from one row. Each column is read as text, and a DBNull column gives
    ''' "", so that property keeps the entity's default. The string is handed to each property, so
    ''' conversion to the property's type happens on assignment and can throw for text of the wrong
    ''' form.
    ''' </summary>
    Private Function Converting(ByVal drLuong As System.Data.DataRow) As GarviLin.Entity.Entity.Luong
        Try
            Converting = New GarviLin.Entity.Entity.Luong
            ' Reading a column name the row's table lacks throws, and the Catch passes that on.
            If drLuong("ID_can_bo").ToString <> "" Then Converting.ID_can_bo = drLuong("ID_can_bo").ToString
            If drLuong("ID_ngach_luong").ToString <> "" Then Converting.ID_ngach_luong = drLuong("ID_ngach_luong").ToString
            If drLuong("Bac_luong").ToString <> "" Then Converting.Bac_luong = drLuong("Bac_luong").ToString
            If drLuong("Ngay_huong_luong").ToString <> "" Then Converting.Ngay_huong_luong = drLuong("Ngay_huong_luong").ToString
            If drLuong("Ngay_xet_luong_lan_sau").ToString <> "" Then Converting.Ngay_xet_luong_lan_sau = drLuong("Ngay_xet_luong_lan_sau").ToString
            If drLuong("Phan_tram_huong_luong").ToString <> "" Then Converting.Phan_tram_huong_luong = drLuong("Phan_tram_huong_luong").ToString
            If drLuong("He_so_luong").ToString <> "" Then Converting.He_so_luong = drLuong("He_so_luong").ToString
            If drLuong("So_tien_luong").ToString <> "" Then Converting.So_tien_luong = drLuong("So_tien_luong").ToString
            If drLuong("Ghi_chu_luong_hien_tai").ToString <> "" Then Converting.Ghi_chu_luong_hien_tai = drLuong("Ghi_chu_luong_hien_tai").ToString
            If drLuong("Phan_tram_vuot_khung").ToString <> "" Then Converting.Phan_tram_vuot_khung = drLuong("Phan_tram_vuot_khung").ToString
            If drLuong("He_so_chenh_lech_luong").ToString <> "" Then Converting.He_so_chenh_lech_luong = drLuong("He_so_chenh_lech_luong").ToString
            ' Unlike the other columns, an empty preferential-allowance value is set to False
            ' explicitly instead of keeping the default.
            If drLuong("Phu_cap_uu_dai").ToString <> "" Then
                Converting.Phu_cap_uu_dai = drLuong("Phu_cap_uu_dai").ToString
            Else
                Converting.Phu_cap_uu_dai = False
            End If
            ' User names are copied unconditionally, so a null column becomes "" rather than the
            ' default.
            Converting.CreateUserName = drLuong("CreateUserName").ToString
            Converting.ModifyUserName = drLuong("ModifyUserName").ToString
            ' Dates are assigned only when present, so a null CreateDate or ModifyDate keeps the
            ' entity default.
            If drLuong("CreateDate").ToString <> "" Then Converting.CreateDate = drLuong("CreateDate").ToString
            If drLuong("ModifyDate").ToString <> "" Then Converting.ModifyDate = drLuong("ModifyDate").ToString
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds a PhuCap entity with the same rule as Converting: non-empty column text is assigned,
    ''' empty text leaves the default. User names are copied even when null.
    ''' </summary>
    Private Function Converting_PhuCap(ByVal drPhuCap As System.Data.DataRow) As GarviLin.Entity.Entity.PhuCap
        Try
            Converting_PhuCap = New GarviLin.Entity.Entity.PhuCap
            If drPhuCap("ID_phu_cap").ToString <> "" Then Converting_PhuCap.ID_phu_cap = drPhuCap("ID_phu_cap").ToString
            If drPhuCap("ID_can_bo").ToString <> "" Then Converting_PhuCap.ID_can_bo = drPhuCap("ID_can_bo").ToString
            If drPhuCap("ID_loai_phu_cap").ToString <> "" Then Converting_PhuCap.ID_loai_phu_cap = drPhuCap("ID_loai_phu_cap").ToString
            ' Coefficient, percentage and amount are copied only when the row holds a value for
            ' them.
            If drPhuCap("He_so_phu_cap").ToString <> "" Then Converting_PhuCap.He_so_phu_cap = drPhuCap("He_so_phu_cap").ToString
            If drPhuCap("Phan_tram_huong_phu_cap").ToString <> "" Then Converting_PhuCap.Phan_tram_huong_phu_cap = drPhuCap("Phan_tram_huong_phu_cap").ToString
            If drPhuCap("So_tien_phu_cap").ToString <> "" Then Converting_PhuCap.So_tien_phu_cap = drPhuCap("So_tien_phu_cap").ToString
            If drPhuCap("Ngay_huong_phu_cap").ToString <> "" Then Converting_PhuCap.Ngay_huong_phu_cap = drPhuCap("Ngay_huong_phu_cap").ToString
            ' As in Converting, null user names become "".
            Converting_PhuCap.CreateUserName = drPhuCap("CreateUserName").ToString
            Converting_PhuCap.ModifyUserName = drPhuCap("ModifyUserName").ToString
            If drPhuCap("CreateDate").ToString <> "" Then Converting_PhuCap.CreateDate = drPhuCap("CreateDate").ToString
            If drPhuCap("ModifyDate").ToString <> "" Then Converting_PhuCap.ModifyDate = drPhuCap("ModifyDate").ToString
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds a LuongQuaTrinh entity from one history row. Empty column text leaves the property at
    ''' its default, as in the other converters.
    ''' </summary>
    Private Function Converting_LuongQuaTrinh(ByVal drLuongQuaTrinh As System.Data.DataRow) As GarviLin.Entity.Entity.LuongQuaTrinh
        Try
            Converting_LuongQuaTrinh = New GarviLin.Entity.Entity.LuongQuaTrinh
            If drLuongQuaTrinh("ID_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.ID_luong_qua_trinh = drLuongQuaTrinh("ID_luong_qua_trinh").ToString
            If drLuongQuaTrinh("ID_can_bo").ToString <> "" Then Converting_LuongQuaTrinh.ID_can_bo = drLuongQuaTrinh("ID_can_bo").ToString
            ' Both start and end dates are copied independently; either may stay at the default.
            If drLuongQuaTrinh("Tu_ngay_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.Tu_ngay_luong_qua_trinh = drLuongQuaTrinh("Tu_ngay_luong_qua_trinh").ToString
            If drLuongQuaTrinh("Den_ngay_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.Den_ngay_luong_qua_trinh = drLuongQuaTrinh("Den_ngay_luong_qua_trinh").ToString
            If drLuongQuaTrinh("ID_ngach_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.ID_ngach_luong_qua_trinh = drLuongQuaTrinh("ID_ngach_luong_qua_trinh").ToString
            If drLuongQuaTrinh("Bac_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.Bac_luong_qua_trinh = drLuongQuaTrinh("Bac_luong_qua_trinh").ToString
            If drLuongQuaTrinh("He_so_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.He_so_luong_qua_trinh = drLuongQuaTrinh("He_so_luong_qua_trinh").ToString
            If drLuongQuaTrinh("Phan_tram_huong_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.Phan_tram_huong_luong_qua_trinh = drLuongQuaTrinh("Phan_tram_huong_luong_qua_trinh").ToString
            ' CInt rounds text to an Integer with banker's rounding. For example "1500000.5" gives
            ' 1500000, non-numeric text throws, and a value such as "3000000000" overflows Int32
            ' and throws.
            If drLuongQuaTrinh("So_tien_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.So_tien_luong_qua_trinh = CInt(drLuongQuaTrinh("So_tien_luong_qua_trinh").ToString)
            If drLuongQuaTrinh("Ghi_chu_luong_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.Ghi_chu_luong_qua_trinh = drLuongQuaTrinh("Ghi_chu_luong_qua_trinh").ToString
            ' The over-frame percentage goes through CInt as well, so "7.5" becomes 8 and "6.5"
            ' becomes 6.
            If drLuongQuaTrinh("Phan_tram_vuot_khung_qua_trinh").ToString <> "" Then Converting_LuongQuaTrinh.Phan_tram_vuot_khung_qua_trinh = CInt(drLuongQuaTrinh("Phan_tram_vuot_khung_qua_trinh").ToString)
            ' User names are copied even when null, giving "".
            Converting_LuongQuaTrinh.CreateUserName = drLuongQuaTrinh("CreateUserName").ToString
            Converting_LuongQuaTrinh.ModifyUserName = drLuongQuaTrinh("ModifyUserName").ToString
            If drLuongQuaTrinh("CreateDate").ToString <> "" Then Converting_LuongQuaTrinh.CreateDate = drLuongQuaTrinh("CreateDate").ToString
            If drLuongQuaTrinh("ModifyDate").ToString <> "" Then Converting_LuongQuaTrinh.ModifyDate = drLuongQuaTrinh("ModifyDate").ToString
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class
