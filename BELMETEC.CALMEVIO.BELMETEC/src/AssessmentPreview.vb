' Carries one row of summary data for an assessment as a plain holder in which every member is
' typed String, and offers two Shared lookups that forward to AssessmentPreviewDB. The lookups
' select previews either by property or by property and structure type, then copy the returned
' items into a new collection. No member here converts, validates or computes anything, so dates,
' amounts and percentages stay as whatever text the data layer supplies.
Imports System.Data.OleDb

Public Class AssessmentPreview
    ''' <summary>
    ''' All 21 fields are String, including dates such as InspectionDate and ModDate and figures
    ''' such as TaxValue or PercentDamaged, so callers must parse them, and an unset one is Nothing
    ''' rather than zero or a default date.
    ''' </summary>
    Private m_AssessmentPreviewID As String
    Private m_AssessmentID As String
    Private m_InspectorName As String
    Private m_InspectorPhone As String
    Private m_InspectionDate As String
    Private m_CauseOfDamage As String
    Private m_DateOfDamage As String
    Private m_FloodDepth As String
    Private m_Duration As String
    Private m_TaxValue As String
    Private m_CommunityValue As String
    Private m_ContractorValue As String
    Private m_AppraisalValue As String
    Private m_ComputedValue As String
    Private m_ComputedDamage As String
    Private m_PercentDamaged As String
    Private m_ValueDetermination As String
    Private m_CostDetermination As String
    Private m_ModDate As String
    Private m_RepairRecontstruction As String
    Private m_ReplacementCost As String

#Region "Properties"
    ''' <summary>
    ''' Each property below stores and returns its field unchanged, with no trimming, range check or
    ''' format check, so any text or Nothing is accepted.
    ''' </summary>
    Public Property AssessmentPreviewID() As String
        Get
            Return m_AssessmentPreviewID
        End Get
        Set(ByVal Value As String)
            m_AssessmentPreviewID = Value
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

    Public Property InspectorName() As String
        Get
            Return m_InspectorName
        End Get
        Set(ByVal Value As String)
            m_InspectorName = Value
        End Set
    End Property
    Public Property InspectorPhone() As String
        Get
            Return m_InspectorPhone
        End Get
        Set(ByVal Value As String)
            m_InspectorPhone = Value
        End Set
    End Property
    ''' <summary>
    ''' Kept as text, so comparing two inspection dates through this property compares strings, not
    ''' calendar order.
    ''' </summary>
    Public Property InspectionDate() As String
        Get
            Return m_InspectionDate
        End Get
        Set(ByVal Value As String)
            m_InspectionDate = Value
        End Set
    End Property
    Public Property CauseOfDamage() As String
        Get
            Return m_CauseOfDamage
        End Get
        Set(ByVal Value As String)
            m_CauseOfDamage = Value
        End Set
    End Property
    Public Property DateOfDamage() As String
        Get
            Return m_DateOfDamage
        End Get
        Set(ByVal Value As String)
            m_DateOfDamage = Value
        End Set
    End Property
    Public Property FloodDepth() As String
        Get
            Return m_FloodDepth
        End Get
        Set(ByVal Value As String)
            m_FloodDepth = Value
        End Set
    End Property
    Public Property Duration() As String
        Get
            Return m_Duration
        End Get
        Set(ByVal Value As String)
            m_Duration = Value
        End Set
    End Property
    Public Property TaxValue() As String
        Get
            Return m_TaxValue
        End Get
        Set(ByVal Value As String)
            m_TaxValue = Value
        End Set
    End Property

    Public Property CommunityValue() As String
        Get
            Return m_CommunityValue
        End Get
        Set(ByVal Value As String)
            m_CommunityValue = Value
        End Set
    End Property
    Public Property ContractorValue() As String
        Get
            Return m_ContractorValue
        End Get
        Set(ByVal Value As String)
            m_ContractorValue = Value
        End Set
    End Property
    Public Property AppraisalValue() As String
        Get
            Return m_AppraisalValue
        End Get
        Set(ByVal Value As String)
            m_AppraisalValue = Value
        End Set
    End Property
    Public Property ComputedValue() As String
        Get
            Return m_ComputedValue
        End Get
        Set(ByVal Value As String)
            m_ComputedValue = Value
        End Set
    End Property
    Public Property ComputedDamage() As String
        Get
            Return m_ComputedDamage
        End Get
        Set(ByVal Value As String)
            m_ComputedDamage = Value
        End Set
    End Property

    ''' <summary>
    ''' Also plain text, so any percent sign or scale is whatever the writer supplied, and
    ''' arithmetic needs a parse first.
    ''' </summary>
    Public Property PercentDamaged() As String
        Get
            Return m_PercentDamaged
        End Get
        Set(ByVal Value As String)
            m_PercentDamaged = Value
        End Set
    End Property
    Public Property ValueDetermination() As String
        Get
            Return m_ValueDetermination
        End Get
        Set(ByVal Value As String)
            m_ValueDetermination = Value
        End Set
    End Property
    Public Property CostDetermination() As String
        Get
            Return m_CostDetermination
        End Get
        Set(ByVal Value As String)
            m_CostDetermination = Value
        End Set
    End Property
    Public Property ModDate() As String
        Get
            Return m_ModDate
        End Get
        Set(ByVal Value As String)
            m_ModDate = Value
        End Set
    End Property
    ''' <summary>
    ''' The property name RepairRecontstruction is used as it stands by the copy constructor and
    ''' must be matched exactly by any caller.
    ''' </summary>
    Public Property RepairRecontstruction() As String
        Get
            Return m_RepairRecontstruction
        End Get
        Set(ByVal Value As String)
            m_RepairRecontstruction = Value
        End Set
    End Property
    Public Property ReplacementCost() As String
        Get
            Return m_ReplacementCost
        End Get
        Set(ByVal Value As String)
            m_ReplacementCost = Value
        End Set
    End Property

#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Copies each of the 21 members from another instance; strings are shared references, which is
    ''' enough because .NET strings cannot change in place. Passing Nothing throws on the first
    ''' member read.
    ''' </summary>
    Public Sub New(ByVal AssessmentPreview As AssessmentPreview)
        With AssessmentPreview
            ' Only this member is assigned through its property; the setter just stores into
            ' m_AssessmentPreviewID, so the effect equals a direct field assignment.
            AssessmentPreviewID = .AssessmentPreviewID
            m_AssessmentID = .AssessmentID
            m_InspectorName = .InspectorName
            m_InspectorPhone = .InspectorPhone
            m_InspectionDate = .InspectionDate
            m_CauseOfDamage = .CauseOfDamage
            m_DateOfDamage = .DateOfDamage
            m_FloodDepth = .FloodDepth
            m_Duration = .Duration
            m_TaxValue = .TaxValue
            m_CommunityValue = .CommunityValue
            m_ContractorValue = .ContractorValue
            m_AppraisalValue = .AppraisalValue
            m_ComputedValue = .ComputedValue
            m_ComputedDamage = .ComputedDamage
            m_PercentDamaged = .PercentDamaged
            m_ValueDetermination = .ValueDetermination
            m_CostDetermination = .CostDetermination
            m_ModDate = .ModDate
            m_RepairRecontstruction = .RepairRecontstruction
            m_ReplacementCost = .ReplacementCost

        End With
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Both arguments are passed through untouched; the returned collection is new but holds the
    ''' same AssessmentPreview objects, in the same order, as the one from AssessmentPreviewDB.
    ''' </summary>
    Public Shared Function getAssessmentPreviewsForPropertyAndStructureType(ByVal PropertyID As String, ByVal StructureType As String) As AssessmentPreviewCollection
        Dim ap As New AssessmentPreviewCollection
        ap = AssessmentPreviewDB.getAssessmentPreviewsForPropertyAndStructureType(PropertyID, StructureType)
        Dim apn As New AssessmentPreviewCollection
        Dim theAP As AssessmentPreview
        ' For Each yields Object items from the CollectionBase, and the loop variable's declared
        ' type converts each one to AssessmentPreview.
        For Each theAP In ap
            apn.add(theAP)
        Next
        Return apn
    End Function

    ''' <summary>
    ''' Same delegate-then-copy step as the method above, taking only PropertyID; the loop needs a
    ''' collection back, since For Each over Nothing throws.
    ''' </summary>
    Public Shared Function getAssessmentPreviewsForProperty(ByVal PropertyID As String) As AssessmentPreviewCollection
        Dim ap As New AssessmentPreviewCollection
        ap = AssessmentPreviewDB.getAssessmentPreviewsForProperty(PropertyID)
        Dim apn As New AssessmentPreviewCollection
        Dim theAP As AssessmentPreview
        For Each theAP In ap
            apn.add(theAP)
        Next
        Return apn
    End Function
#End Region
End Class
