' Loads the "Don_vi_su_dung" system parameter through a new ThamSoHeThong_BLL into the form's
' Don_vi_su_dung member, passing any exception to the caller.
Imports GarviLin.BLL.Business

Partial Public Class frmTongHopHocToanKhoa
    Inherits System.Windows.Forms.Form

#Region "Khai bao bien"

#End Region

    Public Sub Doc_tham_so_he_thong()
        Try
            Dim objBll As New ThamSoHeThong_BLL
            Don_vi_su_dung = objBll.Doc_tham_so("Don_vi_su_dung")
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
End Class
