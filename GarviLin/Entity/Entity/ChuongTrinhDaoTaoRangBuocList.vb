Namespace GarviLin.Entity.Entity
    ''' <summary>The subject constraints of a loaded curriculum.</summary>
    Partial Public Class ChuongTrinhDaoTaoRangBuocList
        ''' <summary>
        ''' Constraints are kept in insertion order, and the List is reachable only through the
        ''' members below.
        ''' </summary>
        Private mList As New List(Of ChuongTrinhDaoTaoMonHocRangBuoc)

        ''' <summary>
        ''' Add accepts duplicates and does not check that ID_mon or ID_mon_rb is in the curriculum.
        ''' </summary>
        Public Sub Add(ByVal obj As ChuongTrinhDaoTaoMonHocRangBuoc)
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
        ''' The two accessors return the same item by position and throw on an index out of range.
        ''' </summary>
        Public Function ChuongTrinhDaoTaoRangBuoc(ByVal idx As Integer) As ChuongTrinhDaoTaoMonHocRangBuoc
            Return mList(idx)
        End Function

        Public Function get_ChuongTrinhDaoTaoRangBuoc(ByVal idx As Integer) As ChuongTrinhDaoTaoMonHocRangBuoc
            Return mList(idx)
        End Function
    End Class
End Namespace
