' Fills Windows Forms combo boxes with lookup tables that DanhMuc_BLL loads, passing each table
' with its ID and display column names to FillCombo. The general variants clear the selection and
' turn on suggest-style autocompletion from the list items. Two variants first add a synthetic
' "Chọn tất cả" row, whose string columns hold that text and whose other columns hold 0.
Imports ADODB
Imports Janus.Windows.GridEX
Imports C1.Win.C1Chart
Imports GarviLin


Module mdlDanhMuc
    Public Sub Danh_muc_tinh(ByVal cmbTinh As ComboBox)
        Dim objDanhMuc As New BLL.Business.DanhMuc_BLL
        FillCombo(cmbTinh, objDanhMuc.DanhMuc_Load("hrTinh"), "ID_tinh", "Ten_tinh")
    End Sub
    Public Sub Danh_muc_trang_thai_lam_viec(ByVal combobox As ComboBox)
        Dim objDanhMuc As New BLL.Business.DanhMuc_BLL
        FillCombo(combobox, objDanhMuc.DanhMuc_Load("hrTrangThaiLamViec"), "ID_trang_thai_lam_viec", "Trang_thai_lam_viec")
    End Sub
    Public Sub Danh_muc(ByVal combobox As ComboBox,
                        ByVal TableName As String, ByVal FieldID As String, ByVal FiledName As String)
        Dim objDanhMuc As New BLL.Business.DanhMuc_BLL
        FillCombo(combobox, objDanhMuc.DanhMuc_Load_Sort(TableName, FiledName), FieldID, FiledName)
        ' Clearing the selection after binding means no entry looks chosen until the user picks
        ' one.
        combobox.SelectedIndex = -1
        combobox.AutoCompleteMode = AutoCompleteMode.Suggest
        combobox.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub
    Public Sub Danh_muc_them_dong_chon_tat_ca(ByVal combobox As ComboBox,
                                              ByVal TableName As String, ByVal FieldID As String, ByVal FiledName As String)
        Dim objDanhMuc As New BLL.Business.DanhMuc_BLL
        Dim tb As DataTable = objDanhMuc.DanhMuc_Load_Sort(TableName, FiledName)
        Dim r As DataRow = tb.NewRow
        ' Each string-typed column gets the label text and every other column gets 0, so the added
        ' row's ID value is 0.
        For i As Integer = 0 To tb.Columns.Count - 1
            If tb.Columns(i).DataType.Name.Contains("String") Then
                r(tb.Columns(i).ColumnName) = "Chọn tất cả"
            Else
                r(tb.Columns(i).ColumnName) = 0
            End If
        Next
        tb.Rows.Add(r)
        ' Sorting by the ID column puts the added row first when real IDs are positive. For
        ' example, IDs 0, 3 and 7 show "Chọn tất cả", then the rows with IDs 3 and 7.
        tb.DefaultView.Sort = FieldID
        FillCombo(combobox, tb.DefaultView, FieldID, FiledName)
        combobox.SelectedIndex = -1
        combobox.AutoCompleteMode = AutoCompleteMode.Suggest
        combobox.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub
    Public Sub Danh_muc_co_dieu_kien(ByVal combobox As ComboBox,
                           ByVal TableName As String, ByVal FieldID As String, ByVal FiledName As String,
                           ByVal Field_where As String, ByVal Value_where As String)
        Dim objDanhMuc As New BLL.Business.DanhMuc_BLL
        Dim tb As DataTable = objDanhMuc.DanhMuc_Load_co_dieu_kien(TableName, Field_where, Value_where)
        Dim r As DataRow = tb.NewRow
        For i As Integer = 0 To tb.Columns.Count - 1
            If tb.Columns(i).DataType.Name.Contains("String") Then
                r(tb.Columns(i).ColumnName) = "Chọn tất cả"
            Else
                r(tb.Columns(i).ColumnName) = 0
            End If
        Next
        tb.Rows.Add(r)
        ' The table is bound unsorted, so the added row shows last, and the selection is left as
        ' binding sets it.
        FillCombo(combobox, tb, FieldID, FiledName)
        combobox.AutoCompleteMode = AutoCompleteMode.Suggest
        combobox.AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub
   
End Module
