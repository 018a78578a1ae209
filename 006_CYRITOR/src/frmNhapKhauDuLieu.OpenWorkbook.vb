Partial Public Class frmNhapKhauDuLieu

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmNhapKhauDuLieu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        getFont(cmbFont)
        SetQuyenTruyCap(cmdUpdate, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>Picks the workbook to import and lists its sheets; choosing a sheet shows its rows.</summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            ' Cancelling the dialog keeps the previous file name and sheet list.
            If dlgOpenFile.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            xlsFileName = dlgOpenFile.FileName
            ' Loader stays False while the sheet list is refilled and becomes True before the
            ' first sheet is selected below.
            Loader = False
            FillCombo(cmbChonSheet, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(xlsFileName).DefaultView, "SheetName", "SheetName1")
            Loader = True
            ' A workbook with no sheets leaves the list empty with nothing selected.
            If cmbChonSheet.Items.Count > 0 Then cmbChonSheet.SelectedIndex = 0
        Catch ex As Exception
            ' If reading the sheets fails, xlsFileName already holds the new path and Loader stays
            ' False.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
