Namespace GarviLin.BLL.Business
    ''' <summary>The report service of the graduation printouts; the printouts create it and read nothing from it.</summary>
    Partial Public Class BaoCao
    End Class
End Namespace
