Namespace GarviLin.Entity.Entity
    ''' <summary>The classes that follow a loaded curriculum.</summary>
    Partial Public Class ChuongTrinhDaoTaoLopList
        ''' <summary>
        ''' Classes are kept in insertion order, and each is reached by position.
        ''' </summary>
        Private mList As New List(Of ChuongTrinhDaoTaoLop)

        ''' <summary>
        ''' Add does not check for duplicates.
        ''' </summary>
        Public Sub Add(ByVal obj As ChuongTrinhDaoTaoLop)
            mList.Add(obj)
        End Sub

        Public Sub Clear()
            mList.Clear()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' The indexed property throws ArgumentOutOfRangeException for an index below 0 or at or
        ''' above Count.
        ''' </summary>
        Public ReadOnly Property ChuongTrinhDaoTaoLop(ByVal idx As Integer) As ChuongTrinhDaoTaoLop
            Get
                Return mList(idx)
            End Get
        End Property
    End Class
End Namespace
