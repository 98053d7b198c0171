' Holds one assessment's additional adjustments and hands loading and saving to
' AdditionalAdjustmentsDB. Each record has three named quantity and unit-cost refinements and two
' named lump-sum refinements, keyed by its own ID and an assessment ID. Loading wraps the object
' the data layer returns in a field-by-field copy. Updating and inserting pass the caller's
' instance straight through. A separate collection class gives indexed, typed access to several
' records over CollectionBase's inner list.
Imports System.Data.SqlClient
Public Class AdditionalAdjustments

#Region "Private Members"

    ''' <summary>
    ''' Both identifiers are strings, so nothing here checks their format or that they are present.
    ''' </summary>
    Private m_AdditionalAdjustmentsID As String
    Private m_AssessmentID As String
    Private m_AddRefine1Name As String
    ''' <summary>
    ''' Quantity and unit cost are stored side by side for each of the three refinements, but this
    ''' class computes no product or total from them.
    ''' </summary>
    Private m_AddRefine1Qty As Double
    Private m_AddRefine1UnitCost As Double
    Private m_AddRefine2Name As String
    Private m_AddRefine2Qty As Double
    Private m_AddRefine2UnitCost As Double
    Private m_AddRefine3Name As String
    Private m_AddRefine3Qty As Double
    Private m_AddRefine3UnitCost As Double
    ''' <summary>
    ''' Lump-sum refinements carry a single value in place of a quantity and unit cost.
    ''' </summary>
    Private m_LumpSumRefine1Name As String
    Private m_LumpSumRefine1Value As Double
    Private m_LumpSumRefine2Name As String
    Private m_LumpSumRefine2Value As Double

#End Region

#Region "Public Members"

    Public Property AdditionalAdjustmentsID() As String
        Get
            Return m_AdditionalAdjustmentsID
        End Get
        Set(ByVal Value As String)
            m_AdditionalAdjustmentsID = Value
        End Set
    End Property

    Public Property AssessmentID() As String
        Get
            Return m_AssessmentID
        End Get
        Set(ByVal Value As String)
            m_AssessmentID = Value
        End Set
    End Property

    Public Property AddRefine1Name() As String
        Get
            Return m_AddRefine1Name
        End Get
        Set(ByVal Value As String)
            m_AddRefine1Name = Value
        End Set
    End Property

    Public Property AddRefine1Qty() As Double
        Get
            Return m_AddRefine1Qty
        End Get
        Set(ByVal Value As Double)
            m_AddRefine1Qty = Value
        End Set
    End Property

    Public Property AddRefine1UnitCost() As Double
        Get
            Return m_AddRefine1UnitCost
        End Get
        Set(ByVal Value As Double)
            m_AddRefine1UnitCost = Value
        End Set
    End Property

    Public Property AddRefine2Name() As String
        Get
            Return m_AddRefine2Name
        End Get
        Set(ByVal Value As String)
            m_AddRefine2Name = Value
        End Set
    End Property

    Public Property AddRefine2Qty() As Double
        Get
            Return m_AddRefine2Qty
        End Get
        Set(ByVal Value As Double)
            m_AddRefine2Qty = Value
        End Set
    End Property

    Public Property AddRefine2UnitCost() As Double
        Get
            Return m_AddRefine2UnitCost
        End Get
        Set(ByVal Value As Double)
            m_AddRefine2UnitCost = Value
        End Set
    End Property

    Public Property AddRefine3Name() As String
        Get
            Return m_AddRefine3Name
        End Get
        Set(ByVal Value As String)
            m_AddRefine3Name = Value
        End Set
    End Property

    Public Property AddRefine3Qty() As Double
        Get
            Return m_AddRefine3Qty
        End Get
        Set(ByVal Value As Double)
            m_AddRefine3Qty = Value
        End Set
    End Property

    Public Property AddRefine3UnitCost() As Double
        Get
            Return m_AddRefine3UnitCost
        End Get
        Set(ByVal Value As Double)
            m_AddRefine3UnitCost = Value
        End Set
    End Property

    Public Property LumpSumRefine1Name() As String
        Get
            Return m_LumpSumRefine1Name
        End Get
        Set(ByVal Value As String)
            m_LumpSumRefine1Name = Value
        End Set
    End Property

    Public Property LumpSumRefine1Value() As Double
        Get
            Return m_LumpSumRefine1Value
        End Get
        Set(ByVal Value As Double)
            m_LumpSumRefine1Value = Value
        End Set
    End Property

    Public Property LumpSumRefine2Name() As String
        Get
            Return m_LumpSumRefine2Name
        End Get
        Set(ByVal Value As String)
            m_LumpSumRefine2Name = Value
        End Set
    End Property

    Public Property LumpSumRefine2Value() As Double
        Get
            Return m_LumpSumRefine2Value
        End Get
        Set(ByVal Value As Double)
            m_LumpSumRefine2Value = Value
        End Set
    End Property

#End Region

#Region "Constructors/Destructors"

    ''' <summary>
    ''' Leaves every name as Nothing and every number as 0 until the properties are set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies all fifteen fields from the given instance, so the new object's numbers change
    ''' independently of the source. If the argument is Nothing, the first member access inside the
    ''' With block throws a NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal AdditionalAdjustments As AdditionalAdjustments)

        With AdditionalAdjustments
            m_AdditionalAdjustmentsID = .AdditionalAdjustmentsID
            m_AssessmentID = .AssessmentID
            m_AddRefine1Name = .AddRefine1Name
            m_AddRefine1Qty = .AddRefine1Qty
            m_AddRefine1UnitCost = .AddRefine1UnitCost
            m_AddRefine2Name = .AddRefine2Name
            m_AddRefine2Qty = .AddRefine2Qty
            m_AddRefine2UnitCost = .AddRefine2UnitCost
            m_AddRefine3Name = .AddRefine3Name
            m_AddRefine3Qty = .AddRefine3Qty
            m_AddRefine3UnitCost = .AddRefine3UnitCost
            m_LumpSumRefine1Name = .LumpSumRefine1Name
            m_LumpSumRefine1Value = .LumpSumRefine1Value
            m_LumpSumRefine2Name = .LumpSumRefine2Name
            m_LumpSumRefine2Value = .LumpSumRefine2Value
        End With

    End Sub

#End Region

#Region "Data Methods"

    ''' <summary>
    ''' Gets the record for the assessment from the data layer and returns a copy made by the copy
    ''' constructor, not the data layer's own instance. If the data layer returns Nothing, the copy
    ''' constructor throws instead of returning Nothing.
    ''' </summary>
    Public Shared Function getAdditionalAdjustments(ByVal AssessmentID As String) As AdditionalAdjustments
        Return New AdditionalAdjustments(AdditionalAdjustmentsDB.getAdditionalAdjustments(AssessmentID))
    End Function

    ''' <summary>
    ''' Passes the caller's instance to the data layer as it is, with no copy or validation, so its
    ''' AdditionalAdjustmentsID and AssessmentID must already be set.
    ''' </summary>
    Public Shared Sub updAdditionalAdjustments(ByVal theAddAdjustments As AdditionalAdjustments)
        AdditionalAdjustmentsDB.updAdditionalAdjustments(theAddAdjustments)
    End Sub

    ''' <summary>
    ''' Like the update, this forwards the same instance without copying it.
    ''' </summary>
    Public Shared Sub insertAddAdjustments_Assessment(ByVal workAddAdjustments As AdditionalAdjustments)
        AdditionalAdjustmentsDB.insertAddAdjustments_Assessment(workAddAdjustments)
    End Sub

#End Region

End Class

''' <summary>
''' Typed wrapper over CollectionBase that exposes only indexed reads and appends of
''' AdditionalAdjustments.
''' </summary>
Public Class AdditionalAdjustmentsCollection
    Inherits CollectionBase

#Region "Constructors"

    Public Sub New()

    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Reads straight from the inner list, so an index below 0 or not less than Count raises
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Function item(ByVal index As Integer) As AdditionalAdjustments

        Return InnerList.Item(index)

    End Function
    ''' <summary>
    ''' Returns the zero-based position of the new entry. The inner list accepts Nothing and repeats
    ''' of the same instance without complaint.
    ''' </summary>
    Public Function add(ByVal item As AdditionalAdjustments) As Integer
        Return InnerList.Add(item)

    End Function

#End Region

End Class
