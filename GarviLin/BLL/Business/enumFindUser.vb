Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' How Users_BLL finds a user at an automatic login: ByUser finds him by name, with his rights
    ''' in the marks subsystem (htPhanHe 3).
    ''' </summary>
    Public Enum enumFindUser
        ByUser = 3
    End Enum
End Namespace
