' Turns database rows into retirement entity objects for the form, with one converter per entity
' type. Each converter reads columns by name and checks whether each value's text is empty. Empty
' text leaves that property as the new object set it, and other text is converted with CInt or
' CDate. The two converters share no state and can be called in any order. A missing column or
' text that cannot be converted stops the conversion, and the error goes to the caller.
Imports GarviLin.BLL
Imports GarviLin.Entity.Entity
Imports C1.Win.C1FlexGrid

Partial Public Class frmQuanlyNghiHuu
    Inherits System.Windows.Forms.Form

#Region "Bien"
    '     '    Xét nghỉ hưu
#Region "Xet nghi huu"
    ''' <summary>
    ''' Builds a XetNghiHuu from one row. A DBNull cell gives empty text from ToString, so the
    ''' property is skipped and keeps the value that New XetNghiHuu gave it. For example, ID_can_bo
    ''' holding 42 becomes "42" and then 42.
    ''' </summary>
    Private Function Converting_XetNghiHuu(ByVal drXetNghiHuu As DataRow) As XetNghiHuu
        Try
            Dim objXNH As New XetNghiHuu
            If drXetNghiHuu("ID_xet_nghi_huu").ToString <> "" Then
                objXNH.ID_xet_nghi_huu = CInt(drXetNghiHuu("ID_xet_nghi_huu").ToString)
            End If
            If drXetNghiHuu("ID_can_bo").ToString <> "" Then
                objXNH.ID_can_bo = CInt(drXetNghiHuu("ID_can_bo").ToString)
            End If
            If drXetNghiHuu("Nam_xet_nghi_huu").ToString <> "" Then
                objXNH.Nam_xet_nghi_huu = CInt(drXetNghiHuu("Nam_xet_nghi_huu").ToString)
            End If
            If drXetNghiHuu("Thang_xet_nghi_huu").ToString <> "" Then
                objXNH.Thang_xet_nghi_huu = CInt(drXetNghiHuu("Thang_xet_nghi_huu").ToString)
            End If
            If drXetNghiHuu("Dot_xet_nghi_huu").ToString <> "" Then
                objXNH.Dot_xet_nghi_huu = CInt(drXetNghiHuu("Dot_xet_nghi_huu").ToString)
            End If
            ' This is copied without the empty check, so a null reason becomes an empty string and
            ' not the object's initial value.
            objXNH.Ly_do_xet_nghi_huu = drXetNghiHuu("Ly_do_xet_nghi_huu").ToString

            If drXetNghiHuu("Tuoi_xet_nghi_huu").ToString <> "" Then
                objXNH.Tuoi_xet_nghi_huu = CInt(drXetNghiHuu("Tuoi_xet_nghi_huu").ToString)
            End If
            If drXetNghiHuu("Ngay_du_kien_nghi_huu").ToString <> "" Then
                ' CDate parses the text with the current culture, so text that is not a date in
                ' that culture throws instead of being skipped.
                objXNH.Ngay_du_kien_nghi_huu = CDate(drXetNghiHuu("Ngay_du_kien_nghi_huu").ToString)
            End If
            If drXetNghiHuu("ID_chuc_vu_truoc_khi_xet_nghi_huu").ToString <> "" Then
                objXNH.ID_chuc_vu_truoc_khi_xet_nghi_huu = CInt(drXetNghiHuu("ID_chuc_vu_truoc_khi_xet_nghi_huu").ToString)
            End If
            If drXetNghiHuu("Ngay_xet_nghi_huu").ToString <> "" Then
                objXNH.Ngay_xet_nghi_huu = CDate(drXetNghiHuu("Ngay_xet_nghi_huu").ToString)
            End If
            ' This repeats the assignment made just above from the same column, so the property
            ' ends with the same value either way.
            If drXetNghiHuu("ID_chuc_vu_truoc_khi_xet_nghi_huu").ToString <> "" Then
                objXNH.ID_chuc_vu_truoc_khi_xet_nghi_huu = CInt(drXetNghiHuu("ID_chuc_vu_truoc_khi_xet_nghi_huu").ToString)
            End If
            If drXetNghiHuu("So_nam_dong_BHXH").ToString <> "" Then
                ' The stored value stays text and is copied as is, so "15.5" stays "15.5". In
                ' Converting_NghiHuu the same column is copied the same way.
                objXNH.So_nam_dong_BHXH = drXetNghiHuu("So_nam_dong_BHXH").ToString
            End If

            ' The user names are copied as text with no check, and null cells become empty
            ' strings.
            objXNH.CreateUserName = drXetNghiHuu("CreateUserName").ToString
            objXNH.ModifyUserName = drXetNghiHuu("ModifyUserName").ToString
            If drXetNghiHuu("CreateDate").ToString <> "" Then
                objXNH.CreateDate = CDate(drXetNghiHuu("CreateDate").ToString)
            End If

            If drXetNghiHuu("ModifyDate").ToString <> "" Then
                objXNH.ModifyDate = CDate(drXetNghiHuu("ModifyDate").ToString)
            End If
            Return objXNH
        Catch ex As Exception
            ' Whatever failed, such as a column missing from the row's table or text that CInt
            ' rejects, reaches the caller, and no partly filled object is returned.
            Throw ex
        End Try

    End Function
#End Region
#End Region


    ''' <summary>
    ''' Builds a NghiHuu with the same pattern. A column holding empty text is skipped, and a column
    ''' holding other text is converted and assigned.
    ''' </summary>
    Private Function Converting_NghiHuu(ByVal drNghiHuu As DataRow) As NghiHuu
        Try
            Dim objNghi_huu As New NghiHuu
            If drNghiHuu("ID_can_bo").ToString <> "" Then
                objNghi_huu.ID_can_bo = CInt(drNghiHuu("ID_can_bo").ToString)
            End If
            If drNghiHuu("ID_quyet_dinh_nghi_huu").ToString <> "" Then
                objNghi_huu.ID_quyet_dinh_nghi_huu = CInt(drNghiHuu("ID_quyet_dinh_nghi_huu").ToString)
            End If
            ' The year is kept as text here, while Nam_xet_nghi_huu in the other converter goes
            ' through CInt.
            objNghi_huu.Nam_nghi_huu = drNghiHuu("Nam_nghi_huu").ToString
            If drNghiHuu("Dot_nghi_huu").ToString <> "" Then
                objNghi_huu.Dot_nghi_huu = CInt(drNghiHuu("Dot_nghi_huu").ToString)
            End If
            If drNghiHuu("Ngay_nghi_huu").ToString <> "" Then
                objNghi_huu.Ngay_nghi_huu = CDate(drNghiHuu("Ngay_nghi_huu").ToString)
            End If
            If drNghiHuu("ID_phong_ban_nghi_huu").ToString <> "" Then
                objNghi_huu.ID_phong_ban_nghi_huu = CInt(drNghiHuu("ID_phong_ban_nghi_huu").ToString)
            End If
            If drNghiHuu("ID_chuc_vu_truoc_khi_huu").ToString <> "" Then
                objNghi_huu.ID_chuc_vu_truoc_khi_huu = CInt(drNghiHuu("ID_chuc_vu_truoc_khi_huu").ToString)
            End If
            objNghi_huu.Ly_do_nghi_huu = drNghiHuu("Ly_do_nghi_huu").ToString
            objNghi_huu.So_nam_dong_BHXH = drNghiHuu("So_nam_dong_BHXH").ToString
            objNghi_huu.CreateUserName = drNghiHuu("CreateUserName").ToString
            objNghi_huu.ModifyUserName = drNghiHuu("ModifyUserName").ToString
            If drNghiHuu("CreateDate").ToString <> "" Then
                objNghi_huu.CreateDate = CDate(drNghiHuu("CreateDate").ToString)
            End If
            If drNghiHuu("ModifyDate").ToString <> "" Then
                objNghi_huu.ModifyDate = CDate(drNghiHuu("ModifyDate").ToString)
            End If
            ' Each assignment stands alone, so reading the month last changes nothing about the
            ' result.
            If drNghiHuu("Thang_nghi_huu").ToString <> "" Then
                objNghi_huu.Thang_nghi_huu = CInt(drNghiHuu("Thang_nghi_huu").ToString)
            End If
            Return objNghi_huu

        Catch ex As Exception
            ' Failures go to the caller the same way as in Converting_XetNghiHuu.
            Throw ex
        End Try
    End Function




End Class
