''' <summary>
''' Holds one sprinkler type, an integer ID and its type text. getSprinklers takes the ArrayList
''' from SprinklerDB.getSprinklers and copies each element into a typed SprinklerCollection.
''' SprinklerCollection wraps CollectionBase with an item lookup by index and an add that returns
''' the new index.
''' </summary>
Public Class Sprinkler

    Private m_SprinklerID As Integer
    Private m_SprinklerType As String

    Public Property SprinklerID() As Integer
        Get
            Return m_SprinklerID
        End Get
        Set(ByVal Value As Integer)
            m_SprinklerID = Value
        End Set
    End Property

    Public Property SprinklerType() As String
        Get
            Return m_SprinklerType
        End Get
        Set(ByVal Value As String)
            m_SprinklerType = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies both fields from the given instance; Nothing as the argument throws on the first
    ''' member read.
    ''' </summary>
    Public Sub New(ByVal Sprinkler As Sprinkler)
        With Sprinkler
            m_SprinklerID = .SprinklerID
            m_SprinklerType = .SprinklerType

        End With
    End Sub

    Public Shared Function getSprinklers() As SprinklerCollection
        Dim tmp As New ArrayList()
        ' The list created above is discarded and replaced by the DB result; no rows gives an
        ' empty SprinklerCollection.
        tmp = SprinklerDB.getSprinklers()
        Dim tmpColl As New SprinklerCollection()
        Dim aItem As Sprinkler
        For Each aItem In tmp
            tmpColl.add(aItem)
        Next
        Return tmpColl
    End Function
End Class

Public Class SprinklerCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As Sprinkler
        Return InnerList(index)
    End Function

    Public Function add(ByVal item As Sprinkler) As Integer
        Return InnerList.Add(item)
    End Function

End Class
