Namespace GarviLin.Entity.Entity
    ''' <summary>The subjects of a loaded curriculum, found by subject id.</summary>
    Partial Public Class ChuongTrinhDaoTaoChiTietList
        ''' <summary>
        ''' The List is private, so items are added and read only through the members below, by
        ''' position.
        ''' </summary>
        Private mList As New List(Of ChuongTrinhDaoTaoChiTiet)
        ''' <summary>
        ''' This is a list-level Boolean, separate from each item's Integer Khong_tinh_TBCHT, and
        ''' nothing in this class sets it.
        ''' </summary>
        Public Khong_tinh_TBCHT As Boolean

        ''' <summary>
        ''' Add does not check for duplicates, so the same ID_mon can appear twice.
        ''' </summary>
        Public Sub Add(ByVal obj As ChuongTrinhDaoTaoChiTiet)
            mList.Add(obj)
        End Sub

        Public Sub Clear()
            mList.Clear()
        End Sub

        ''' <summary>
        ''' RemoveAt shifts every later item down by one, so positions saved earlier go stale; an
        ''' index outside 0 to Count-1 throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Sub Remove(ByVal idx As Integer)
            mList.RemoveAt(idx)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' Both accessors return the same stored object by position, and both throw on an index out
        ''' of range.
        ''' </summary>
        Public Function ChuongTrinhDaoTaoChiTiet(ByVal idx As Integer) As ChuongTrinhDaoTaoChiTiet
            Return mList(idx)
        End Function

        Public Function get_ChuongTrinhDaoTaoChiTiet(ByVal idx As Integer) As ChuongTrinhDaoTaoChiTiet
            Return mList(idx)
        End Function

        ''' <summary>Position of the subject ID_mon, or -1.</summary>
        Public Function Tim_idx(ByVal ID_mon As Integer) As Integer
            ' FindIndex returns the first match only; with ID_mon values 5, 7, 7 stored,
            ' Tim_idx(7) gives 1 and Tim_idx(9) gives -1.
            Return mList.FindIndex(Function(x) x.ID_mon = ID_mon)
        End Function
    End Class
End Namespace
