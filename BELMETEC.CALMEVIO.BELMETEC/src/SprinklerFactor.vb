''' <summary>
''' Holds one sprinkler factor: a percentage tied to a sprinkler ID and a damage ID, along with its
''' damage text. getSprinklerFactors asks SprinklerFactorDB for the factors of one sprinkler and
''' style, then copies them one by one into a new SprinklerFactorCollection. The caller therefore
''' gets a collection object separate from the DB result, though both hold the same item references.
''' SprinklerFactorCollection wraps CollectionBase with a typed item lookup and add.
''' </summary>
Public Class SprinklerFactor

    Private m_SprinklerID As Integer
    Private m_Percentage As Double
    Private m_DamageID As Integer
    Private m_Damage As String

    Public Property SprinklerID() As Integer
        Get
            Return m_SprinklerID
        End Get
        Set(ByVal Value As Integer)
            m_SprinklerID = Value
        End Set
    End Property
    Public Property Percentage() As Double
        Get
            Return m_Percentage
        End Get
        Set(ByVal Value As Double)
            m_Percentage = Value
        End Set
    End Property
    Public Property DamageID() As Integer
        Get
            Return m_DamageID
        End Get
        Set(ByVal Value As Integer)
            m_DamageID = Value
        End Set
    End Property
    Public Property Damage() As String
        Get
            Return m_Damage
        End Get
        Set(ByVal Value As String)
            m_Damage = Value
        End Set
    End Property


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies all four fields from the given instance, including the Percentage Double as a value;
    ''' a Nothing argument throws.
    ''' </summary>
    Public Sub New(ByVal SprinklerFactor As SprinklerFactor)
        With SprinklerFactor
            m_SprinklerID = .SprinklerID
            m_Percentage = .Percentage
            m_DamageID = .DamageID
            m_Damage = .Damage

        End With
    End Sub

    Public Shared Function getSprinklerFactors(ByVal SprinklerID As Integer, ByVal StyleID As Integer) As SprinklerFactorCollection
        Dim tmp As SprinklerFactorCollection = New SprinklerFactorCollection()

        ' StyleID is passed on unchanged and reaches the stored query as its GroupID parameter;
        ' the collection created on the line above is replaced here.
        tmp = SprinklerFactorDB.getSprinklerFactors(SprinklerID, StyleID)

        Dim tmpColl As New SprinklerFactorCollection()
        Dim aItem As SprinklerFactor
        ' For Each over a CollectionBase walks its inner list in insertion order, so the copy
        ' keeps the DB order; no rows gives an empty collection.
        For Each aItem In tmp
            tmpColl.add(aItem)
        Next
        Return tmpColl
    End Function
End Class

Public Class SprinklerFactorCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    Public Function item(ByVal index As Integer) As SprinklerFactor
        Return InnerList(index)
    End Function

    Public Function add(ByVal item As SprinklerFactor) As Integer
        Return InnerList.Add(item)
    End Function

End Class
