''' <summary>
''' Holds one refinement line (ID, name, units, quantity and unit cost) and exposes shared methods
''' that pass their arguments straight to RefinementDB and return its results. Of these,
''' getRefinement alone wraps its result in a new copy. The others hand back whatever RefinementDB
''' gives: a Refinement, an ID, a RefinementCollection or a plain ArrayList. No state is kept
''' between these calls.
''' </summary>
Public Class Refinement

#Region " Class Member Declarations "
    Private m_RefinementID As Integer
    Private m_Refinement As String
    Private m_Units As String
    Private m_Quantity As Double
    Private m_UnitCost As Double
#End Region
#Region " Class Properties "
    Public Property RefinementID() As Integer
        Get
            RefinementID = m_RefinementID
        End Get
        Set(ByVal Value As Integer)
            m_RefinementID = Value
        End Set
    End Property
    Public Property Refinement() As String
        Get
            Refinement = m_Refinement
        End Get
        Set(ByVal Value As String)
            m_Refinement = Value
        End Set
    End Property
    Public Property Units() As String
        Get
            Units = m_Units
        End Get
        Set(ByVal Value As String)
            m_Units = Value
        End Set
    End Property
    Public Property Quantity() As Double
        Get
            Quantity = m_Quantity
        End Get
        Set(ByVal Value As Double)
            m_Quantity = Value
        End Set
    End Property
    Public Property UnitCost() As Double
        Get
            UnitCost = m_UnitCost
        End Get
        Set(ByVal Value As Double)
            m_UnitCost = Value
        End Set
    End Property

#End Region
#Region " Class Methods "
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copy constructor: copies all five fields, so the new object does not follow later changes to
    ''' the source; a Nothing source throws a NullReferenceException inside the With block.
    ''' </summary>
    Public Sub New(ByVal Refinement As Refinement)

        With Refinement
            Me.m_RefinementID = .RefinementID
            Me.m_Refinement = .Refinement
            Me.m_Units = .Units
            Me.m_UnitCost = .UnitCost
            Me.m_Quantity = .Quantity
        End With

    End Sub
    Public Shared Sub deleteAssessment_Refinement(ByVal AssessmentID As String)
        RefinementDB.deleteAessment_Refinement(AssessmentID)
    End Sub
    Public Shared Function getRefinementID_RefinementNameOBJ(ByVal RefinementName As String) As Refinement
        Return RefinementDB.getRefinementID_RefinementNameOBJ(RefinementName)
    End Function
    ''' <summary>
    ''' Arguments pass through unchanged and in the same order, so the caller's Quantity and Cost
    ''' arrive as RefinementDB.updAssessment_Refinement's third and fourth values.
    ''' </summary>
    Public Shared Sub udpAssessment_Refinement(ByVal AssessmentID As String, ByVal RefinementID As Integer, ByVal Quantity As Double, ByVal Cost As Double)
        RefinementDB.updAssessment_Refinement(AssessmentID, RefinementID, Quantity, Cost)
    End Sub
    Public Shared Function getRefinementID(ByVal RefinementName As String) As Integer
        Return RefinementDB.getRefinementID(RefinementName)

    End Function
    ''' <summary>
    ''' Returns RefinementDB's collection for TypeID as it is, with no copying or filtering done
    ''' here.
    ''' </summary>
    Public Shared Function getRefinementsByTypeID(ByVal TypeID As Integer) As RefinementCollection

        Dim refinements As New RefinementCollection

        refinements = RefinementDB.getRefinementsByTypeID(TypeID)

        Return refinements

    End Function
    ''' <summary>
    ''' Looks up one refinement by record and refinement ID and returns a separate copy, so changing
    ''' it does not alter the object RefinementDB built; if that lookup returns Nothing, the copy
    ''' constructor throws.
    ''' </summary>
    Public Shared Function getRefinement(ByVal RecordID As Integer, ByVal RefinementID As Integer) As Refinement
        Return New Refinement(RefinementDB.getRefinement(RecordID, RefinementID))
    End Function
    ''' <summary>
    ''' Returns RefinementDB's collection for GroupID as it is, the same pass-through pattern as
    ''' getRefinementsByTypeID.
    ''' </summary>
    Public Shared Function getRefinementsByGroupID(ByVal GroupID As Integer) As RefinementCollection

        Dim refinements As New RefinementCollection

        refinements = RefinementDB.getRefinementsByGroupID(GroupID)

        Return refinements

    End Function
    Public Shared Function getRefinementID_RefinementName(ByVal RefinementName As String) As Integer
        Return RefinementDB.getRefinementID_RefinementName(RefinementName)
    End Function
    ''' <summary>
    ''' Unlike the other list lookups, this returns a plain ArrayList, so callers must cast each
    ''' element themselves.
    ''' </summary>
    Public Shared Function getRefinements_AssessmentID(ByVal AssessmentID As String) As ArrayList
        Return RefinementDB.getRefinements_AssessmentID(AssessmentID)
    End Function
#End Region

End Class
#Region " Property Collection Classes Declaration "
''' <summary>
''' Typed list of Refinement: item casts the stored element back and throws
''' ArgumentOutOfRangeException for an index outside 0 to Count - 1, and add returns the new
''' element's zero-based index.
''' </summary>
Public Class RefinementCollection
    Inherits System.Collections.CollectionBase

    Public Function item(ByVal index As Integer) As Refinement
        Return CType(InnerList.Item(index), Refinement)
    End Function

    Public Function add(ByVal item As Refinement) As Integer
        Return InnerList.Add(item)
    End Function

End Class
#End Region
