Namespace GarviLin.Entity.Entity
    ''' <summary>A role (htVaiTro): a named set of rights given to users.</summary>
    Partial Public Class VaiTro
        Public ID_vai_tro As Integer
        Public Ten_vai_tro As String = ""
        Public Mo_ta As String = ""
    End Class
End Namespace
