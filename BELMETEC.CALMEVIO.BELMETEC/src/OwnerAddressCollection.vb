''' <summary>
''' Typed list of OwnerAddress objects kept in CollectionBase's InnerList: add appends an address
''' and returns its zero-based index, and the default indexer casts the stored item back.
''' </summary>
Public Class OwnerAddressCollection
    Inherits CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Zero-based. An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property item(ByVal index As Integer) As OwnerAddress
        Get
            Return CType(InnerList.Item(index), OwnerAddress)
        End Get
    End Property

    Public Function add(ByVal item As OwnerAddress) As Integer
        Return InnerList.Add(item)
    End Function

End Class
