Namespace GarviLin.Entity.Entity
    ''' <summary>The headings printed on a unit's reports (svBaoCaoTieuDe).</summary>
    Partial Public Class BaoCaoTieuDe
        ''' <summary>
        ''' Every field here is a String that starts empty, so a fresh heading object never holds
        ''' Nothing, and a unit without saved headings still yields blank text wherever these values
        ''' are concatenated.
        ''' </summary>
        Public ID_dv As String = ""
        Public Tieu_de_ten_bo As String = ""
        Public Tieu_de_Ten_truong As String = ""
        ''' <summary>
        ''' The four title fields and the four signer fields are separate strings; nothing in this
        ''' class ties title n to signer n.
        ''' </summary>
        Public Tieu_de_chuc_danh1 As String = ""
        Public Tieu_de_chuc_danh2 As String = ""
        Public Tieu_de_chuc_danh3 As String = ""
        Public Tieu_de_chuc_danh4 As String = ""
        Public Tieu_de_nguoi_ky1 As String = ""
        Public Tieu_de_nguoi_ky2 As String = ""
        Public Tieu_de_nguoi_ky3 As String = ""
        Public Tieu_de_nguoi_ky4 As String = ""
        Public Tieu_de_noi_ky As String = ""
    End Class
End Namespace
