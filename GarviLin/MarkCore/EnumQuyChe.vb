Namespace GarviLin.MarkCore.Entity
    ''' <summary>
    ''' The training regulations a programme follows (svHe.Quy_che), by the number of the decision
    ''' that set them; the marks rules read the one of the student's programme.
    ''' </summary>
    Public Enum EnumQuyChe
        QuyCheCanBo = 1
        QuyChe25 = 25
        QuyChe42 = 42
        QuyChe81 = 81
        QuyChe91 = 91
        QuyChe92 = 92
    End Enum
End Namespace
