' A typed collection of IP address ranges built on CollectionBase, used as the settings' search
' range list. The indexer casts stored items back to the range type. Clone builds a new list from
' the clones of each range.
Namespace Configuration

    Public Class IpAddressRangeList
        Inherits CollectionBase
        Implements ICloneable

        ''' <summary>
        ''' 新しいインスタンスの初期化
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' IPレンジへのアクセサ
        ''' </summary>
        Default Public Property Item(ByVal index As Integer) As Framework.Network.IpAddressRange
            Get
                ' The cast throws InvalidCastException if the stored item is not an
                ' IpAddressRange.
                Return CType(Me.List.Item(index), Framework.Network.IpAddressRange)
            End Get
            Set(ByVal value As Framework.Network.IpAddressRange)
                Me.List.Item(index) = value
            End Set
        End Property

        ''' <summary>
        ''' 追加
        ''' </summary>
        ''' <param name="item">IPレンジ</param>
        ''' <returns>追加されたIPレンジのインデックス</returns>
        Public Overloads Function Add(ByVal item As Object) As Integer

            ' Returns the zero-based index of the new item, so the first Add on an empty list
            ' returns 0.
            Return List.Add(item)

        End Function

        ''' <summary>
        ''' 削除
        ''' </summary>
        ''' <param name="item">IPレンジ</param>
        ''' <remarks></remarks>
        Public Overloads Sub Remove(ByVal item As Object)

            List.Remove(item)

        End Sub

        ''' <summary>
        ''' クローン生成
        ''' </summary>
        ''' <returns>クローンオブジェクト</returns>
        ''' <remarks></remarks>
        Public Function Clone() As Object Implements ICloneable.Clone

            Dim clonedList As New IpAddressRangeList

            Dim i As Integer = 0
            ' Visits every index from 0 to Count - 1 and adds each range's own Clone rather than
            ' the range itself. An empty list gives an empty clone.
            While i <= (Count - 1)
                clonedList.Add(Item(i).Clone)
                i += 1
            End While

            Return clonedList

        End Function

    End Class

End Namespace
