Namespace GarviLin.MarkCore.Business
    ''' <summary>Which students of a class a summary takes: ALL takes every student on its list.</summary>
    Public Enum ClassWorkStatus
        ALL = 0
    End Enum
End Namespace
