''' <summary>
''' Holds one conveyance factor: the conveyance ID, a Double percentage, and a damage given as both
''' an ID and a text. The shared getConveyanceFactors asks ConveyanceFactorDB for the factors of one
''' conveyance and style pair and returns them in a ConveyanceFactorCollection.
''' </summary>
Public Class ConveyanceFactor

    Private m_ConveyanceID As Integer
    Private m_Percentage As Double
    Private m_DamageID As Integer
    Private m_Damage As String

    ' Initial declarations
    Public Sub New()

    End Sub

    Public Sub New(ByVal ConveyanceFactor As ConveyanceFactor)
        With ConveyanceFactor
            Me.ConveyanceID = .ConveyanceID
            Me.Percentage = .Percentage
            Me.DamageID = .DamageID
            Me.Damage = .Damage
        End With
    End Sub

#Region " Properties "

    ' ConveyanceID
    Public Property ConveyanceID() As Integer
        Get
            Return m_ConveyanceID
        End Get
        Set(ByVal Value As Integer)
            m_ConveyanceID = Value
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

#End Region


#Region " Methods "

    ''' <summary>
    ''' The DB result is copied item by item into a new collection; the items are the same objects,
    ''' and only the list is new. The empty collection created on the declaration line is discarded
    ''' once the DB result is assigned, and an empty result gives an empty collection.
    ''' </summary>
    Public Shared Function getConveyanceFactors(ByVal ConveyanceID As Integer, ByVal StyleID As Integer) As ConveyanceFactorCollection
        Dim tempColl As New ConveyanceFactorCollection
        tempColl = ConveyanceFactorDB.getConveyanceFactors(ConveyanceID, StyleID)

        Dim myColl As New ConveyanceFactorCollection
        Dim myObj As ConveyanceFactor
        For Each myObj In tempColl
            myColl.add(myObj)
        Next

        Return myColl

    End Function

#End Region

End Class
