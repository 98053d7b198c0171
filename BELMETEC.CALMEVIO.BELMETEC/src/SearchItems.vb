''' <summary>
''' Holds one search option (an ID, a display text, an assignment flag and a data member) and wraps
''' SearchItemsDB so callers get typed results instead of raw lists. getSearchItems copies the
''' ArrayList from the DB layer into a SearchItemsCollection. getWherePart turns a missing value
''' into an empty string. getSearchItem_Name passes the lookup straight through.
''' SearchItemsCollection is a thin typed list over CollectionBase whose add returns the new item's
''' index.
''' </summary>
Public Class SearchItems
    Private m_SearchItemID As Integer
    Private m_DisplayMember As String
    Private m_IsAssignment As Boolean
    Private m_DataMember As String

    Public Property SearchItemID() As Integer
        Get
            Return m_SearchItemID
        End Get
        Set(ByVal Value As Integer)
            m_SearchItemID = Value
        End Set
    End Property

    Public Property DisplayMember() As String
        Get
            Return m_DisplayMember
        End Get
        Set(ByVal Value As String)
            m_DisplayMember = Value
        End Set
    End Property

    Public Property IsAssignment() As Boolean
        Get
            Return m_IsAssignment
        End Get
        Set(ByVal Value As Boolean)
            m_IsAssignment = Value
        End Set
    End Property

    Public Property DataMember() As String
        Get
            Return m_DataMember
        End Get
        Set(ByVal Value As String)
            m_DataMember = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies all four fields from the given instance; passing Nothing throws a
    ''' NullReferenceException when the With block reads its first member.
    ''' </summary>
    Public Sub New(ByVal SearchItems As SearchItems)
        With SearchItems
            m_SearchItemID = .SearchItemID
            m_DisplayMember = .DisplayMember
            m_IsAssignment = .IsAssignment
            m_DataMember = .DataMember
        End With
    End Sub

    Public Shared Function getWherePart(ByVal searchID As Integer) As String
        Dim tmpStr As String = SearchItemsDB.getWherePart(searchID)
        ' SearchItemsDB.getWherePart returns Nothing when no row, or only rows with a null
        ' DataMember, came back, so callers here get "" for an unknown search ID instead of
        ' Nothing.
        If tmpStr Is Nothing Then tmpStr = ""
        Return tmpStr
    End Function

    Public Shared Function getSearchItems() As SearchItemsCollection
        ' The empty list made here is replaced at once by the DB result, and each element is
        ' converted to SearchItems as it is copied; an empty result gives an empty collection.
        Dim tmp As New ArrayList()
        tmp = SearchItemsDB.getSearchItems()
        Dim tmpColl As New SearchItemsCollection()
        Dim aItem As SearchItems
        For Each aItem In tmp
            tmpColl.add(aItem)
        Next
        Return tmpColl
    End Function

    Public Shared Function getSearchItem_Name(ByVal Name As String) As SearchItems
        Return SearchItemsDB.getSearchItem_Name(Name)
    End Function
End Class

Public Class SearchItemsCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As SearchItems
        ' InnerList(index) throws ArgumentOutOfRangeException for an index outside 0 to Count-1,
        ' and the stored Object is converted to SearchItems implicitly.
        Return InnerList(index)
    End Function

    Public Function add(ByVal item As SearchItems) As Integer
        Return InnerList.Add(item)
    End Function

End Class
