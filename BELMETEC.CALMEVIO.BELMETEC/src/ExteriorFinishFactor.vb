''' <summary>
''' Holds one damage factor for an exterior finish: the finish ID, a damage ID with its name, and a
''' percentage. The shared getExteriorFinishFactors passes a finish ID and selectedResType to
''' ExteriorFinishFactorDB, which runs the saved query and returns a typed collection. This method
''' then copies those objects into a second collection for the caller. The copy constructor
''' duplicates all four fields.
''' </summary>
Public Class ExteriorFinishFactor

#Region "Fields"

    Private m_ExteriorFinishID As Integer
    Private m_Percentage As Double
    Private m_DamageID As Integer
    Private m_Damage As String
#End Region


#Region "Properties"

    Public Property ExteriorFinishID() As Integer
        Get
            Return m_ExteriorFinishID
        End Get
        Set(ByVal Value As Integer)
            m_ExteriorFinishID = Value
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

#Region "Constructors"

    Public Sub New()

    End Sub
    Public Sub New(ByVal ExteriorFinishFactor As ExteriorFinishFactor)
        With ExteriorFinishFactor
            Me.m_ExteriorFinishID = .ExteriorFinishID
            Me.m_Percentage = .Percentage
            Me.m_DamageID = .DamageID
            Me.m_Damage = .Damage
        End With
    End Sub

#End Region 'CTORS

#Region "SELECT"

    Public Shared Function getExteriorFinishFactors(ByVal ExteriorFinishID As Integer, ByVal selectedResType As Integer) As ExteriorFinishFactorCollection
        Dim allExteriorFinishFactorsArr As New ExteriorFinishFactorCollection
        ' The empty collection made above is replaced by this result; the loop adds the same
        ' object references to a new collection in the same order.
        allExteriorFinishFactorsArr = ExteriorFinishFactorDB.getExteriorFinishFactors(ExteriorFinishID, selectedResType)

        Dim allExteriorFinishFactorsCol As New ExteriorFinishFactorCollection
        Dim anExteriorFinishFactor As ExteriorFinishFactor
        For Each anExteriorFinishFactor In allExteriorFinishFactorsArr
            allExteriorFinishFactorsCol.add(anExteriorFinishFactor)
        Next
        Return allExteriorFinishFactorsCol
    End Function

#End Region 'Selects
End Class
