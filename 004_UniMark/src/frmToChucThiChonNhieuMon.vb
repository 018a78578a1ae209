' A modal dialog that lists rows loaded through ChuongTrinhDaoTao_BLL and lets the user tick
' several in a Chon column. The caller passes its context through the ShowDialog overload, which
' stores it in fields. The Load handler then fills the grid from Load_monHoc. cmdAdd keeps only
' ticked rows, exposes them through dtMonHoc and sets Tag to 1, so the caller can tell a confirmed
' pick from a plain close.
Option Explicit On

Public Class frmToChucThiChonNhieuMon

	Private mdsID_dt As String = "0"
	Private mId_he As Integer = 0
	Private mHoc_ky As Integer = 0
	Private mNam_hoc As String = ""
	Private mKhoa_hoc As Integer = 0
	Private mNien_khoa As String = ""
	Private mID_khoa As Integer = 0
	Private mID_chuyen_nganh As Integer = 0
	Private mdtMonHoc As DataTable = Nothing

	''' <summary>
	''' Fields must be assigned before Me.ShowDialog, because the Load handler reads them through
	''' Load_monHoc.
	''' </summary>
	Public Overloads Sub ShowDialog(ByVal ID_he As Integer, ByVal dsID_dt As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Khoa_hoc As Integer, ByVal ID_khoa As Integer, ByVal ID_chuyen_nganh As Integer)

		mId_he = ID_he
		mdsID_dt = dsID_dt
		mHoc_ky = Hoc_ky
		mNam_hoc = Nam_hoc
		mKhoa_hoc = Khoa_hoc
		mID_khoa = ID_khoa
		mID_chuyen_nganh = ID_chuyen_nganh
		Me.ShowDialog()

	End Sub

	Private Sub frmToChucThiChonNhieuMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		grdDanhsachHocPhan.DataSource = Load_monHoc.DefaultView

	End Sub


	Public Function Load_monHoc() As DataTable
		Try
			Dim mChuongTrinhDaoTao_BLL As New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
			Dim mOBJ As New GarviLin.BLL.Business.DanhMuc_BLL
			mNien_khoa = mOBJ.Get_Nien_Khoa(mKhoa_hoc, mId_he, mID_khoa, mID_chuyen_nganh)
			'Lay id_ky_thu
			Dim id_ky_thu = 0
			id_ky_thu = Ky2to10(CByte(mHoc_ky), mNam_hoc, mNien_khoa)
			Dim dtsource As DataTable
			' A positive result from Ky2to10 selects the term-specific query; otherwise the query
			' runs with 0 as its last argument.
			If id_ky_thu > 0 Then
				dtsource = mChuongTrinhDaoTao_BLL.Load_MonHocTrongCTDT_KyThu(mdsID_dt, id_ky_thu, gobjUser.ID_Bomon)
			Else
				dtsource = mChuongTrinhDaoTao_BLL.Load_MonHocTrongCTDT(mdsID_dt, gobjUser.ID_Bomon, 0)
			End If
			' Chon is added only when rows exist, and every row starts unticked.
			If dtsource.Rows.Count > 0 Then
				If dtsource.Columns.Contains("Chon") = False Then dtsource.Columns.Add("Chon", GetType(Boolean))
				For i As Integer = 0 To dtsource.Rows.Count - 1
					dtsource.Rows(i).Item("Chon") = False
				Next
			End If
			Return dtsource
		Catch ex As Exception
			Thongbao("Không lấy được danh sách môn học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
			' On failure an empty table is returned, so the grid binds with no rows.
			Return New DataTable
		End Try
	End Function

	Public Property dtMonHoc() As DataTable
		Get
			Return mdtMonHoc
		End Get
		Set(ByVal Value As DataTable)
			mdtMonHoc = Value
		End Set
	End Property
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

	Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
		Try
			' Ending the grid edit commits a checkbox edit still in progress, so the last
			' tick is counted when Chon is read below.
			grdDanhsachHocPhan.EndEdit()
			' DataSource is the table's DefaultView, so this reaches the same table the grid
			' shows.
			Dim dt As DataTable = grdDanhsachHocPhan.DataSource.Table
			' Walking backwards keeps indices valid if Delete removes a row outright. For example,
			' with Chon True, False, True, only the middle row is deleted, and AcceptChanges
			' leaves two rows.
			For i As Integer = dt.Rows.Count - 1 To 0 Step -1
				If dt.Rows(i)("Chon") = False Then dt.Rows(i).Delete()
			Next
			dt.AcceptChanges()
			dtMonHoc = dt
			Me.Tag = 1
			Me.Close()
		Catch ex As Exception
			Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
		End Try
	End Sub

	Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
		Dim mCount As DataView = CType(grdDanhsachHocPhan.DataSource, DataView)
		If mCount IsNot Nothing Then
			For i As Integer = 0 To mCount.Count - 1
				mCount(i)("Chon") = chkAll.Checked
			Next

		End If
	End Sub


End Class
