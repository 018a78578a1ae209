Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>The headings of a unit's reports (svBaoCaoTieuDe) and the report menu settings of a function (htBaoCaoThietLap).</summary>
    Partial Public Class BaoCaoTieuDe_BLL
        ''' <summary>
        ''' Filled only by the two-argument constructor; it stays empty after New().
        ''' </summary>
        Private mList As New List(Of BaoCaoTieuDe)

        Public Sub New()
        End Sub

        ''' <summary>The headings of the unit ID_dv.</summary>
        Public Sub New(ByVal ID_dv As String, ByVal UserID As Integer)
            ' A null ID_dv is sent as "". If no row matches, the list stays empty, Count is 0, and
            ' any index call throws. Null cells become "" through ToString.
            For Each dr As DataRow In UDB.SelectTable("SELECT * FROM svBaoCaoTieuDe WHERE ID_dv = @ID_dv", New SqlParameter("@ID_dv", If(ID_dv, ""))).Rows
                Dim obj As New BaoCaoTieuDe
                obj.ID_dv = dr("ID_dv").ToString
                obj.Tieu_de_ten_bo = dr("Tieu_de_ten_bo").ToString : obj.Tieu_de_Ten_truong = dr("Tieu_de_Ten_truong").ToString
                obj.Tieu_de_chuc_danh1 = dr("Tieu_de_chuc_danh1").ToString : obj.Tieu_de_chuc_danh2 = dr("Tieu_de_chuc_danh2").ToString
                obj.Tieu_de_chuc_danh3 = dr("Tieu_de_chuc_danh3").ToString : obj.Tieu_de_chuc_danh4 = dr("Tieu_de_chuc_danh4").ToString
                obj.Tieu_de_nguoi_ky1 = dr("Tieu_de_nguoi_ky1").ToString : obj.Tieu_de_nguoi_ky2 = dr("Tieu_de_nguoi_ky2").ToString
                obj.Tieu_de_nguoi_ky3 = dr("Tieu_de_nguoi_ky3").ToString : obj.Tieu_de_nguoi_ky4 = dr("Tieu_de_nguoi_ky4").ToString
                obj.Tieu_de_noi_ky = dr("Tieu_de_noi_ky").ToString
                mList.Add(obj)
            Next
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' idx must lie between 0 and Count - 1; anything else throws ArgumentOutOfRangeException
        ''' from the list.
        ''' </summary>
        Public Function BaoCaoTieuDe(ByVal idx As Integer) As BaoCaoTieuDe
            Return mList(idx)
        End Function

        ''' <summary>
        ''' Returns the same item as BaoCaoTieuDe(idx), with the same index range.
        ''' </summary>
        Public Function get_BaoCaoTieuDe(ByVal idx As Integer) As BaoCaoTieuDe
            Return mList(idx)
        End Function

        ''' <summary>The menu items of the function's report buttons: group, position, old and new label, hidden.</summary>
        Public Function Load_BaoCaoThietLap_ChucNang(ByVal ID_chuc_nang As Integer) As DataTable
            ' Rows come sorted by group (Nhom), then by position (STT) within each group.
            Return UDB.SelectTable("SELECT * FROM htBaoCaoThietLap WHERE ID_chuc_nang = @ID_chuc_nang ORDER BY Nhom, STT", New SqlParameter("@ID_chuc_nang", ID_chuc_nang))
        End Function

        ''' <summary>Keeps the headings of the unit (adds them the first time).</summary>
        Public Function Update_BaoCaoTieuDe(ByVal obj As BaoCaoTieuDe) As Integer
            ' Inserts the unit's headings, or on an existing ID_dv overwrites all eleven headings.
            ' A null ID_dv is stored as "". Returns the affected row count.
            Return UDB.Execute("INSERT INTO svBaoCaoTieuDe (ID_dv, Tieu_de_ten_bo, Tieu_de_Ten_truong, Tieu_de_chuc_danh1, Tieu_de_chuc_danh2, Tieu_de_chuc_danh3, Tieu_de_chuc_danh4," &
                " Tieu_de_nguoi_ky1, Tieu_de_nguoi_ky2, Tieu_de_nguoi_ky3, Tieu_de_nguoi_ky4, Tieu_de_noi_ky) VALUES (@ID_dv, @bo, @truong, @cd1, @cd2, @cd3, @cd4, @nk1, @nk2, @nk3, @nk4, @noi)" &
                " ON CONFLICT (ID_dv) DO UPDATE SET Tieu_de_ten_bo = @bo, Tieu_de_Ten_truong = @truong, Tieu_de_chuc_danh1 = @cd1, Tieu_de_chuc_danh2 = @cd2, Tieu_de_chuc_danh3 = @cd3," &
                " Tieu_de_chuc_danh4 = @cd4, Tieu_de_nguoi_ky1 = @nk1, Tieu_de_nguoi_ky2 = @nk2, Tieu_de_nguoi_ky3 = @nk3, Tieu_de_nguoi_ky4 = @nk4, Tieu_de_noi_ky = @noi",
                New SqlParameter("@ID_dv", If(obj.ID_dv, "")), New SqlParameter("@bo", obj.Tieu_de_ten_bo), New SqlParameter("@truong", obj.Tieu_de_Ten_truong),
                New SqlParameter("@cd1", obj.Tieu_de_chuc_danh1), New SqlParameter("@cd2", obj.Tieu_de_chuc_danh2), New SqlParameter("@cd3", obj.Tieu_de_chuc_danh3), New SqlParameter("@cd4", obj.Tieu_de_chuc_danh4),
                New SqlParameter("@nk1", obj.Tieu_de_nguoi_ky1), New SqlParameter("@nk2", obj.Tieu_de_nguoi_ky2), New SqlParameter("@nk3", obj.Tieu_de_nguoi_ky3), New SqlParameter("@nk4", obj.Tieu_de_nguoi_ky4),
                New SqlParameter("@noi", obj.Tieu_de_noi_ky))
        End Function

        ''' <summary>Replaces the report menu settings of the function with the rows of dt (Nhom, STT, Nhan_cu, Nhan_moi, Hide).</summary>
        Public Function Update_BaoCaoThietLap_ChucNang(ByVal ID_chuc_nang As Integer, ByVal dt As DataTable) As Integer
            ' Deletes all of the function's settings first, so rows missing from dt are gone
            ' afterwards. The returned count covers only the inserts.
            UDB.Execute("DELETE FROM htBaoCaoThietLap WHERE ID_chuc_nang = @ID_chuc_nang", New SqlParameter("@ID_chuc_nang", ID_chuc_nang))
            Dim n As Integer = 0
            For Each r As DataRow In dt.Rows
                ' Skips rows marked Deleted, since reading their fields would throw, and rows with
                ' an empty STT.
                If r.RowState = DataRowState.Deleted OrElse r("STT").ToString = "" Then Continue For
                ' An empty Nhom is stored as 1 and an empty Hide as 0. A row that breaks a unique
                ' constraint is skipped by DO NOTHING and adds 0 to n. For example, 3 rows where
                ' one has a blank STT give n = 2.
                n += UDB.Execute("INSERT INTO htBaoCaoThietLap (ID_chuc_nang, Nhom, STT, Nhan_cu, Nhan_moi, Hide) VALUES (@ID_chuc_nang, @Nhom, @STT, @Nhan_cu, @Nhan_moi, @Hide) ON CONFLICT DO NOTHING",
                    New SqlParameter("@ID_chuc_nang", ID_chuc_nang), New SqlParameter("@Nhom", If(r("Nhom").ToString = "", 1, r("Nhom"))), New SqlParameter("@STT", r("STT")),
                    New SqlParameter("@Nhan_cu", r("Nhan_cu").ToString), New SqlParameter("@Nhan_moi", r("Nhan_moi").ToString), New SqlParameter("@Hide", If(r("Hide").ToString = "", 0, r("Hide"))))
            Next
            Return n
        End Function
    End Class
End Namespace
