''' <summary>
''' Represents a group as an ID and a name, with a copy constructor and a typed collection.
''' getGroupByStoriesIDAndUseID forwards both IDs to TheGroupDB, which returns an ArrayList of
''' TheGroup objects. It then moves those same references, in the same order, into a
''' TheGroupCollection. TheGroupCollection's item casts back to TheGroup and throws for an index
''' outside 0 to Count-1.
''' </summary>
Public Class TheGroup

    Private m_GroupID As Integer
    Private m_GroupName As String

    Public Property GroupID() As Integer
        Get
            Return m_GroupID
        End Get
        Set(ByVal Value As Integer)
            m_GroupID = Value
        End Set
    End Property

    Public Property GroupName() As String
        Get
            Return m_GroupName
        End Get
        Set(ByVal Value As String)
            m_GroupName = Value
        End Set
    End Property

    Sub New()
    End Sub

    Sub New(ByVal Group As TheGroup)

        With Group

            m_GroupID = .GroupID
            m_GroupName = .GroupName

        End With

    End Sub

    Shared Function getGroupByStoriesIDAndUseID(ByVal StoriesID As Integer, ByVal StructureUseID As Integer) As TheGroupCollection

        Dim oGroups As New ArrayList

        oGroups = TheGroupDB.getGroupByStoriesIDAndUseID(StoriesID, StructureUseID)

        Dim oGroupCollection As New TheGroupCollection

        ' The loop casts every element to TheGroup, so an element of any other type would throw
        ' InvalidCastException.
        For Each oGroup As TheGroup In oGroups

            oGroupCollection.add(oGroup)

        Next

        Return oGroupCollection

    End Function

End Class

Public Class TheGroupCollection

    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As TheGroup
        Return CType(InnerList.Item(index), TheGroup)
    End Function

    Public Function add(ByVal item As TheGroup) As Integer
        Return InnerList.Add(item)
    End Function

End Class
