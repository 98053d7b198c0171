' Holds one roofing factor: a percentage tied to a roofing ID and to a damage item by ID and name.
' getRoofingFactors passes its roofing and residence-type filters to RoofingFactorDB and returns
' the rows in a new collection.
Imports System.Data.OleDb

Public Class RoofingFactor

    Private m_RoofingID As Int32
    Public Property RoofingID() As Int32
        Get
            Return Me.m_RoofingID
        End Get
        Set(ByVal value As Int32)
            Me.m_RoofingID = value
        End Set
    End Property
    Private m_Percentage As Double
    Public Property Percentage() As Double
        Get
            Return Me.m_Percentage
        End Get
        Set(ByVal value As Double)
            Me.m_Percentage = value
        End Set
    End Property
    Private m_DamageID As Int32
    Public Property DamageID() As Int32
        Get
            Return Me.m_DamageID
        End Get
        Set(ByVal value As Int32)
            Me.m_DamageID = value
        End Set
    End Property
    Private m_Damage As String
    Public Property Damage() As String
        Get
            Return Me.m_Damage
        End Get
        Set(ByVal value As String)
            Me.m_Damage = value
        End Set
    End Property
    Public Sub New()
        'blank constructor
    End Sub
    ''' <summary>
    ''' Copy constructor: all four fields come from the given factor.
    ''' </summary>
    Public Sub New(ByVal RoofingFactor As RoofingFactor)
        With RoofingFactor
            Me.RoofingID = .RoofingID
            Me.Percentage = .Percentage
            Me.DamageID = .DamageID
            Me.Damage = .Damage
        End With
    End Sub

    Public Shared Function getRoofingFactors(ByVal RoofingID As Int32, ByVal selectedResType As Int32) As RoofingFactorCollection
        Dim pRoofingFactors As New RoofingFactorCollection
        Dim theRoofingFactor As RoofingFactor
        Dim theRoofingFactors As New RoofingFactorCollection
        ' The items are re-added to a fresh collection in the same order; the objects themselves
        ' are shared, not copied.
        pRoofingFactors = RoofingFactorDB.getRoofingFactors(RoofingID, selectedResType)
        For Each theRoofingFactor In pRoofingFactors
            theRoofingFactors.add(theRoofingFactor)
        Next
        Return theRoofingFactors
    End Function

End Class
