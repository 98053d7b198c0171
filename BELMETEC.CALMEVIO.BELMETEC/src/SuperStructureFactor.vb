''' <summary>
''' Holds one superstructure factor row (a superstructure ID, a percentage, and a damage ID with its
''' text), plus a typed collection for such rows. The shared getSuperStructureFactors passes its two
''' arguments to SuperStructureFactorDB, which builds the objects from the database. It then copies
''' those references into a second collection and returns it. The copy constructor duplicates the
''' fields one by one and shares the immutable Damage string.
''' </summary>
Public Class SuperStructureFactor

    Private m_SuperStructureID As Integer
    Private m_Percentage As Double
    Private m_DamageID As Integer
    Private m_Damage As String

    Public Property SuperStructureID() As Integer
        Get
            Return m_SuperStructureID
        End Get
        Set(ByVal Value As Integer)
            m_SuperStructureID = Value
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

    Sub New()
    End Sub

    ''' <summary>
    ''' Copies all four fields from another instance; passing Nothing throws a
    ''' NullReferenceException as soon as its properties are read.
    ''' </summary>
    Sub New(ByVal SuperStructureFactor As SuperStructureFactor)

        With SuperStructureFactor

            m_SuperStructureID = .SuperStructureID
            m_Percentage = .Percentage
            m_DamageID = .DamageID
            m_Damage = .Damage

        End With

    End Sub

    ''' <summary>
    ''' The result holds the same object references as the DB layer's collection, in the same order,
    ''' so a change to an item shows through both. An empty query yields an empty collection.
    ''' </summary>
    Shared Function getSuperStructureFactors(ByVal SuperStructureID As Integer, ByVal selectedResType As Integer) As SuperStructureFactorCollection

        Dim oSuperStructureFactors As New SuperStructureFactorCollection

        oSuperStructureFactors = SuperStructureFactorDB.getSuperStructureFactors(SuperStructureID, selectedResType)

        Dim oSuperStructureFactorCollection As New SuperStructureFactorCollection

        For Each oSuperStructureFactor As SuperStructureFactor In oSuperStructureFactors

            oSuperStructureFactorCollection.add(oSuperStructureFactor)

        Next

        Return oSuperStructureFactorCollection

    End Function

End Class

''' <summary>
''' Type-safe wrapper over CollectionBase: add and item cast to and from SuperStructureFactor, while
''' Count, Clear and RemoveAt come from the base class.
''' </summary>
Public Class SuperStructureFactorCollection

    Inherits CollectionBase

    Public Sub New()
    End Sub

    ''' <summary>
    ''' An index outside 0 to Count-1 throws ArgumentOutOfRangeException from the inner ArrayList.
    ''' </summary>
    Public Function item(ByVal index As Integer) As SuperStructureFactor
        Return CType(InnerList.Item(index), SuperStructureFactor)
    End Function

    Public Function add(ByVal item As SuperStructureFactor) As Integer
        Return InnerList.Add(item)
    End Function

End Class
