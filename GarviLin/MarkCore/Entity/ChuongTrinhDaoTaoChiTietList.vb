Namespace GarviLin.MarkCore.Entity
    ''' <summary>The subjects of a summary, in programme order.</summary>
    Partial Public Class ChuongTrinhDaoTaoChiTietList
        ''' <summary>
        ''' Entries stay in the order Add appended them. Nothing here sorts or removes them, so an
        ''' index from Tim_idx stays valid.
        ''' </summary>
        Private mList As New List(Of ChuongTrinhDaoTaoChiTiet)

        ''' <summary>
        ''' Index is zero-based. Anything outside 0 to Count-1 throws from the underlying List, on
        ''' get and set alike.
        ''' </summary>
        Default Public Property ChuongTrinhDaoTaoChiTiet(ByVal Index As Integer) As ChuongTrinhDaoTaoChiTiet
            Get
                Return mList(Index)
            End Get
            Set(ByVal value As ChuongTrinhDaoTaoChiTiet)
                mList(Index) = value
            End Set
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Sub Add(ByVal obj As ChuongTrinhDaoTaoChiTiet)
            mList.Add(obj)
        End Sub

        ''' <summary>
        ''' Scans from the start and returns the first matching position, so with IDs 5, 9, 5 a
        ''' search for 5 gives 0. Returns -1 when absent or when the list is empty.
        ''' </summary>
        Public Function Tim_idx(ByVal ID_mon As Integer) As Integer
            For i As Integer = 0 To mList.Count - 1
                If mList(i).ID_mon = ID_mon Then Return i
            Next
            Return -1
        End Function
    End Class
End Namespace
