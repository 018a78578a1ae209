Namespace GarviLin.Entity.Entity
    ''' <summary>The rights a user holds in one subsystem, in menu order.</summary>
    Partial Public Class QuyenList
        Private ReadOnly mList As New List(Of Quyen)

        Default Public ReadOnly Property Quyen(ByVal idx As Integer) As Quyen
            Get
                Return mList(idx)
            End Get
        End Property

        Public Function Count() As Integer
            Return mList.Count
        End Function

        ''' <summary>How many of the rights belong to the group Nhom.</summary>
        Public Function Count(ByVal Nhom As Integer) As Integer
            Return mList.FindAll(Function(q) q.ID_nhom_quyen = Nhom).Count
        End Function

        Public Sub Add(ByVal obj As Quyen)
            mList.Add(obj)
        End Sub

        ''' <summary>Index of the right ID_quyen, or -1.</summary>
        Public Function Tim_idx(ByVal ID_quyen As Integer) As Integer
            Return mList.FindIndex(Function(q) q.ID_quyen = ID_quyen)
        End Function
    End Class
End Namespace
