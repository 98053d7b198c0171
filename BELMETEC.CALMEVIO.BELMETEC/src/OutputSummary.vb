''' <summary>
''' Holds one output summary for an assessment: appraisal and estimate figures, adjustments, percent
''' damaged, two integer lookup IDs, and the computed damages, actual cash value and replacement
''' cost. The shared methods pass straight through to OutputSummaryDB. The two getters wrap the
''' object they receive in a copy made by the copying constructor, so callers get a separate
''' instance.
''' </summary>
Public Class OutputSummary

#Region "Vars"
    Private m_OutputSummaryID As String
    Private m_AssessmentID As String
    Private m_ProfessionalAppraisal As Double
    Private m_ContractorEstimate As Double
    Private m_CommunityEstimate As Double
    Private m_TaxAssessment As Double
    Private m_FactorAdjustment As Double
    Private m_PreExistingImprovements As Double
    Private m_PercentDamaged As Double
    ''' <summary>
    ''' These are Integer IDs, unlike the String IDs above, and they stay 0 until set.
    ''' </summary>
    Private m_ValueOfBuildingID As Integer
    Private m_CostOFRepairsID As Integer
    ''' <summary>
    ''' The computed figures are stored as given, since nothing in this class calculates them; they
    ''' hold whatever the caller or the database last set.
    ''' </summary>
    Private m_ComputedDamages As Double
    Private m_ComputedActualCashValue As Double
    Private m_ReplacementCost As Double



#End Region
#Region "Properties"

    Public Property OutputSummaryID() As String
        Get
            Return m_OutputSummaryID
        End Get
        Set(ByVal Value As String)
            m_OutputSummaryID = Value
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
    Public Property ProfessionalAppraisal() As Double
        Get
            Return m_ProfessionalAppraisal
        End Get
        Set(ByVal Value As Double)
            m_ProfessionalAppraisal = Value
        End Set
    End Property
    Public Property ContractorEstimate() As Double
        Get
            Return m_ContractorEstimate
        End Get
        Set(ByVal Value As Double)
            m_ContractorEstimate = Value
        End Set
    End Property
    Public Property CommunityEstimate() As Double
        Get
            Return m_CommunityEstimate
        End Get
        Set(ByVal Value As Double)
            m_CommunityEstimate = Value
        End Set
    End Property
    Public Property TaxAssessment() As Double
        Get
            Return m_TaxAssessment
        End Get
        Set(ByVal Value As Double)
            m_TaxAssessment = Value
        End Set
    End Property
    Public Property FactorAdjustment() As Double
        Get
            Return m_FactorAdjustment
        End Get
        Set(ByVal Value As Double)
            m_FactorAdjustment = Value
        End Set
    End Property
    Public Property PreExistingImprovements() As Double
        Get
            Return m_PreExistingImprovements
        End Get
        Set(ByVal Value As Double)
            m_PreExistingImprovements = Value
        End Set
    End Property
    Public Property PercentDamaged() As Double
        Get
            Return m_PercentDamaged
        End Get
        Set(ByVal Value As Double)
            m_PercentDamaged = Value
        End Set
    End Property
    Public Property ValueOfBuildingID() As Integer
        Get
            Return m_ValueOfBuildingID
        End Get
        Set(ByVal Value As Integer)
            m_ValueOfBuildingID = Value
        End Set
    End Property
    Public Property CostOFRepairsID() As Integer
        Get
            Return m_CostOFRepairsID
        End Get
        Set(ByVal Value As Integer)
            m_CostOFRepairsID = Value
        End Set
    End Property
    Public Property ComputedDamages() As Double
        Get
            Return m_ComputedDamages
        End Get
        Set(ByVal Value As Double)
            m_ComputedDamages = Value
        End Set
    End Property
    Public Property ComputedActualCashValue() As Double
        Get
            Return m_ComputedActualCashValue
        End Get
        Set(ByVal Value As Double)
            m_ComputedActualCashValue = Value
        End Set
    End Property

    Public Property ReplacementCost() As Double
        Get
            Return m_ReplacementCost
        End Get
        Set(ByVal Value As Double)
            m_ReplacementCost = Value
        End Set
    End Property

#End Region

#Region "Functions"

    ''' <summary>
    ''' Leaves the strings as Nothing and the numbers as 0 until the properties are set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies every field from the source one at a time, so a field added to the class must also be
    ''' added here or copies will drop it. The source must not be Nothing, because the With block
    ''' reads its properties.
    ''' </summary>
    Public Sub New(ByVal OutputSummary As OutputSummary)
        With OutputSummary
            m_OutputSummaryID = .OutputSummaryID
            m_AssessmentID = .AssessmentID
            m_ProfessionalAppraisal = .ProfessionalAppraisal
            m_ContractorEstimate = .ContractorEstimate
            m_CommunityEstimate = .CommunityEstimate
            m_TaxAssessment = .TaxAssessment
            m_FactorAdjustment = .FactorAdjustment
            m_PreExistingImprovements = .PreExistingImprovements
            m_PercentDamaged = .PercentDamaged
            m_ValueOfBuildingID = .ValueOfBuildingID
            m_CostOFRepairsID = .CostOFRepairsID
            m_ComputedActualCashValue = .ComputedActualCashValue
            m_ComputedDamages = .ComputedDamages
            m_ReplacementCost = .ReplacementCost
        End With
    End Sub

    ''' <summary>
    ''' Returns a copy of the object from the data layer, so changes to the result do not reach that
    ''' object. Changes are stored only by passing the result to updOutputSummary.
    ''' </summary>
    Public Shared Function getOutputSummary(ByVal SummaryID As Integer) As OutputSummary
        Return New OutputSummary(OutputSummaryDB.getOutputSummary(SummaryID))
    End Function
    ''' <summary>
    ''' Passes the object unchanged to OutputSummaryDB; this class does no checking of its own.
    ''' </summary>
    Public Shared Sub updOutputSummary(ByVal theOutputSummary As OutputSummary)
        OutputSummaryDB.updOutputSummary(theOutputSummary)
    End Sub

    Public Shared Sub insertOutputSummary(ByVal OutputSummary As OutputSummary)
        OutputSummaryDB.insertOutputSummary(OutputSummary)
    End Sub

    Public Shared Sub deleteOutputSummary(ByVal OutputSummaryID As Integer)
        OutputSummaryDB.deleteOutputSummary(OutputSummaryID)
    End Sub

    ''' <summary>
    ''' Finds the summary by its owning assessment rather than by its own ID, and copies it the same
    ''' way getOutputSummary does.
    ''' </summary>
    Public Shared Function getOutputSummary_AssessmentID(ByVal AssessmentID As String) As OutputSummary
        Return New OutputSummary(OutputSummaryDB.getOutputSummary_AssessmentID(AssessmentID))
    End Function
#End Region

End Class
