Namespace GarviLin.UniLibrary
    ''' <summary>A grade item of a Moodle course (itemtype "manual" for a component mark, "course" for the total).</summary>
    Partial Public Class Gradeitems
        Public id As Integer
        Public itemname As String = ""
        Public itemtype As String = ""
    End Class
End Namespace
