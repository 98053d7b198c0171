''' <summary>
''' Holds one assessment's values, mostly as text, together with six child objects (square-foot,
''' preview, depreciation, inspector, output summary and additional adjustments) that start as new
''' empty objects. Shared methods move it to and from storage. AddBasicAssessment writes the main
''' row first and then each child. GetAssessment and GetAssessmentFromServer load the main row, copy
''' it through the copy constructor, and then replace each child with one loaded by AssessmentID.
''' The update methods rewrite the main row before the children, and no chain undoes an earlier call
''' when a later one fails.
''' </summary>
Public Class Assessment


#Region "Attribute"
    Private m_AssessmentID As String
    Private m_PropertyID As String
    Private m_DateOfAssessment As String
    Private m_LocalMultiplier As String
    Private m_CommunityUse As String
    ''' <summary>
    ''' Kept as text while the BaseCostPerSF property is a Double, so every Get and Set converts
    ''' implicitly between the two; a stored value that cannot be read as a number would throw on
    ''' Get.
    ''' </summary>
    Private m_BaseCostPerSF As String
    Private m_DateOfLastModification As DateTime
    ''' <summary>
    ''' The depreciation figure held on this object; SetDepreciation writes a value by ID straight
    ''' to storage and never changes this field.
    ''' </summary>
    Private m_AssessmentDepreciation As Double
    Private m_DamageTypeID As Integer
    Private m_DepthOfFloodAboveFloor As String
    Private m_DepthOfFlood As String
    Private m_DurationOfFlood As String
    Private m_UnitMeasureOfTime As String
    Private m_OtherDamage As String
    Private m_StreetAddress As String
    Private m_ZOrder As Integer
    Private m_DateOfDamage As String
    Private m_IsComplete As Boolean
    Private m_RepairRecon As String
    Private m_PreExistingImprovements As String


    ''' <summary>
    ''' The six child objects are created with each instance, so a new Assessment has no Nothing
    ''' children until a setter or a loader assigns one. AddBasicAssessment passes them on even if
    ''' nothing was filled in.
    ''' </summary>
    Private m_TheSquareFoot As New SquareFoot
    Private m_TheAssessmentPreview As New AssessmentPreview
    Private m_TheDepreciation As New Depreciation
    Private m_TheInspector As New Inspector
    Private m_TheOutputSummary As New OutputSummary
    Private m_TheAdditionalAdjustments As New AdditionalAdjustments
    ''' <summary>
    ''' Copied by the copy constructor but not passed to any storage call in this file.
    ''' </summary>
    Private m_IsPreview As Boolean

#End Region

#Region "Properties"

    ''' <summary>
    ''' The key that every child lookup and the square-foot write use; nothing in this file
    ''' generates it, so callers set it before AddBasicAssessment.
    ''' </summary>
    Public Property AssessmentID() As String
        Get
            Return m_AssessmentID
        End Get
        Set(ByVal Value As String)
            m_AssessmentID = Value
        End Set
    End Property

    Public Property PropertyID() As String
        Get
            Return m_PropertyID
        End Get
        Set(ByVal Value As String)
            m_PropertyID = Value
        End Set
    End Property

    Public Property DateOfAssessment() As String
        Get
            Return m_DateOfAssessment
        End Get
        Set(ByVal Value As String)
            m_DateOfAssessment = Value
        End Set
    End Property

    Public Property LocalMultiplier() As String
        Get
            Return m_LocalMultiplier
        End Get
        Set(ByVal Value As String)
            m_LocalMultiplier = Value
        End Set
    End Property

    Public Property CommunityUse() As String
        Get
            Return m_CommunityUse
        End Get
        Set(ByVal Value As String)
            m_CommunityUse = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Double over the text field m_BaseCostPerSF; for example, setting 12.5 stores its
    ''' text form and Get parses it back to 12.5.
    ''' </summary>
    Public Property BaseCostPerSF() As Double
        Get
            Return m_BaseCostPerSF
        End Get
        Set(ByVal Value As Double)
            m_BaseCostPerSF = Value
        End Set
    End Property

    Public Property DateOfLastModification() As DateTime
        Get
            Return m_DateOfLastModification
        End Get
        Set(ByVal Value As DateTime)
            m_DateOfLastModification = Value
        End Set
    End Property

    Public Property AssessmentDepreciation() As Double
        Get
            Return m_AssessmentDepreciation
        End Get
        Set(ByVal Value As Double)
            m_AssessmentDepreciation = Value
        End Set
    End Property

    Public Property DamageTypeID() As Integer
        Get
            Return m_DamageTypeID
        End Get
        Set(ByVal Value As Integer)
            m_DamageTypeID = Value
        End Set
    End Property

    Public Property DepthOfFloodAboveFloor() As String
        Get
            Return m_DepthOfFloodAboveFloor
        End Get
        Set(ByVal Value As String)
            m_DepthOfFloodAboveFloor = Value
        End Set
    End Property

    Public Property DepthOfFlood() As String
        Get
            Return m_DepthOfFlood
        End Get
        Set(ByVal Value As String)
            m_DepthOfFlood = Value
        End Set
    End Property

    Public Property DurationOfFlood() As String
        Get
            Return m_DurationOfFlood
        End Get
        Set(ByVal Value As String)
            m_DurationOfFlood = Value
        End Set
    End Property

    Public Property UnitMeasureOfTime() As String
        Get
            Return m_UnitMeasureOfTime
        End Get
        Set(ByVal Value As String)
            m_UnitMeasureOfTime = Value
        End Set
    End Property

    Public Property OtherDamage() As String
        Get
            Return m_OtherDamage
        End Get
        Set(ByVal Value As String)
            m_OtherDamage = Value
        End Set
    End Property

    Public Property StreetAddress() As String
        Get
            Return m_StreetAddress
        End Get
        Set(ByVal Value As String)
            m_StreetAddress = Value
        End Set
    End Property

    Public Property ZOrder() As Integer
        Get
            Return m_ZOrder
        End Get
        Set(ByVal Value As Integer)
            m_ZOrder = Value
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

    Public Property IsComplete() As Boolean
        Get
            Return m_IsComplete
        End Get
        Set(ByVal Value As Boolean)
            m_IsComplete = Value
        End Set
    End Property

    Public Property RepairRecon() As String
        Get
            Return m_RepairRecon
        End Get
        Set(ByVal Value As String)
            m_RepairRecon = Value
        End Set
    End Property

    Public Property PreExistingImprovements() As String
        Get
            Return m_PreExistingImprovements
        End Get
        Set(ByVal Value As String)
            m_PreExistingImprovements = Value
        End Set
    End Property

    ''' <summary>
    ''' Setters for the child objects replace the whole object; GetAssessment uses them to swap in
    ''' the stored children.
    ''' </summary>
    Public Property TheSquareFoot() As SquareFoot
        Get
            Return m_TheSquareFoot
        End Get
        Set(ByVal Value As SquareFoot)
            m_TheSquareFoot = Value
        End Set
    End Property

    Public Property TheAssessmentPreview() As AssessmentPreview
        Get
            Return m_TheAssessmentPreview
        End Get
        Set(ByVal Value As AssessmentPreview)
            m_TheAssessmentPreview = Value
        End Set
    End Property

    Public Property TheDepreciation() As Depreciation
        Get
            Return m_TheDepreciation
        End Get
        Set(ByVal Value As Depreciation)
            m_TheDepreciation = Value
        End Set
    End Property


    Public Property TheInspector() As Inspector
        Get
            Return m_TheInspector
        End Get
        Set(ByVal Value As Inspector)
            m_TheInspector = Value
        End Set
    End Property

    Public Property TheOutputSummary() As OutputSummary
        Get
            Return m_TheOutputSummary
        End Get
        Set(ByVal Value As OutputSummary)
            m_TheOutputSummary = Value
        End Set
    End Property

    Public Property TheAdditionalAdjustments() As AdditionalAdjustments
        Get
            Return m_TheAdditionalAdjustments
        End Get
        Set(ByVal Value As AdditionalAdjustments)
            m_TheAdditionalAdjustments = Value
        End Set
    End Property

    Public Property IsPreview() As Boolean
        Get
            Return m_IsPreview
        End Get

        Set(ByVal value As Boolean)
            m_IsPreview = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Leaves every scalar value at its default (Nothing for text, 0, False, DateTime.MinValue) and
    ''' keeps the six fresh child objects from the field initializers.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies every value, including the six child objects and IsPreview, through the property
    ''' setters, so BaseCostPerSF goes through the Double conversion both ways. GetAssessment uses
    ''' it to wrap the object returned by AssessmentDB. A Nothing argument fails at the With block
    ''' before anything is copied.
    ''' </summary>
    Public Sub New(ByVal Assessment As Assessment)
        With Assessment
            Me.AssessmentID = .AssessmentID
            Me.PropertyID = .PropertyID
            Me.DateOfAssessment = .DateOfAssessment
            Me.LocalMultiplier = .LocalMultiplier
            Me.CommunityUse = .CommunityUse
            Me.BaseCostPerSF = .BaseCostPerSF
            Me.DateOfLastModification = .DateOfLastModification
            Me.AssessmentDepreciation = .AssessmentDepreciation
            Me.DamageTypeID = .DamageTypeID
            Me.DepthOfFloodAboveFloor = .DepthOfFloodAboveFloor
            Me.DepthOfFlood = .DepthOfFlood
            Me.DurationOfFlood = .DurationOfFlood
            Me.UnitMeasureOfTime = .UnitMeasureOfTime
            Me.OtherDamage = .OtherDamage
            Me.StreetAddress = .StreetAddress
            Me.ZOrder = .ZOrder
            Me.DateOfDamage = .DateOfDamage
            Me.IsComplete = .IsComplete
            Me.RepairRecon = .RepairRecon
            Me.PreExistingImprovements = .PreExistingImprovements
            ' The child objects are assigned as they are, not rebuilt, and GetAssessment then
            ' overwrites each of them.
            Me.TheSquareFoot = .TheSquareFoot
            Me.TheAssessmentPreview = .TheAssessmentPreview
            Me.TheDepreciation = .TheDepreciation
            Me.TheInspector = .TheInspector
            Me.TheOutputSummary = .TheOutputSummary
            Me.TheAdditionalAdjustments = .TheAdditionalAdjustments
            Me.IsPreview = .IsPreview
        End With
    End Sub

    ''' <summary>
    ''' Writes a new assessment: main row first, then preview, depreciation, inspector, output
    ''' summary, additional adjustments and finally square-foot rows. Only the square-foot call gets
    ''' the AssessmentID and the "Assessment" tag as arguments; every other child is written exactly
    ''' as it sits on the object.
    ''' </summary>
    Public Shared Sub AddBasicAssessment(ByVal theAssessment As Assessment)
        ' A PropertyID equal to "CancThis" makes the whole call return before any write, without
        ' raising an error.
        If theAssessment.PropertyID = "CancThis" Then
            Return
        End If
        'Add to assessment table
        AssessmentDB.insertAssessment(theAssessment)
        'Add to Assessment Preview table
        AssessmentPreviewDB.AddAssessmentPreview(theAssessment.TheAssessmentPreview)
        'Add to depreciation table
        Depreciation.insertDepreciation(theAssessment.TheDepreciation)
        'Add to inspector table
        InspectorDB.insertInspector(theAssessment.TheInspector)
        'Add to OutputSummary table
        OutputSummary.insertOutputSummary(theAssessment.TheOutputSummary)
        'Add to Additional Adjustments table with assessment ID
        AdditionalAdjustments.insertAddAdjustments_Assessment(theAssessment.TheAdditionalAdjustments)
        'Add to SquaeFoot summary table
        SquareFoot.AddSquareFootForAssessment(theAssessment.TheSquareFoot, theAssessment.AssessmentID, "Assessment")

    End Sub


    ''' <summary>
    ''' Writes only the main assessment row; unlike AddBasicAssessment, it saves none of the six
    ''' child objects.
    ''' </summary>
    Public Shared Sub insertAssessment(ByVal theAssessment As Assessment)
        AssessmentDB.insertAssessment(theAssessment)
    End Sub

    ''' <summary>
    ''' Pass-through to AssessmentDB with the values given one by one; BaseCostPerSqFt arrives here
    ''' as text, whereas UpdateFullAssessment hands the same slot the Double property.
    ''' </summary>
    Public Shared Sub updAssessment(ByVal AssessmentID As String, ByVal PropertyID As String, ByVal DateOfAssesment As String, ByVal LocalMultiplier As String, ByVal CommunityUse As String, ByVal BaseCostPerSqFt As String, ByVal DateOfLastModification As DateTime, ByVal DamageTypeID As Integer, ByVal DepthOfFloodAboveFloor As String, ByVal DepthOfFlood As String, ByVal DurationOfFlood As String, ByVal UnitMeasureOfTime As String, ByVal OtherDamage As String, ByVal DateOfDamage As String, ByVal IsComplete As Boolean, ByVal RepairRecon As String, ByVal PreExistingImprovements As String)
        AssessmentDB.updAssessment(AssessmentID, PropertyID, DateOfAssesment, LocalMultiplier, CommunityUse, BaseCostPerSqFt, DateOfLastModification, DamageTypeID, DepthOfFloodAboveFloor, DepthOfFlood, DurationOfFlood, UnitMeasureOfTime, OtherDamage, DateOfDamage, IsComplete, RepairRecon, PreExistingImprovements)
    End Sub

    ''' <summary>
    ''' Sends one depreciation value for the given ID straight to AssessmentDB; no Assessment object
    ''' or its AssessmentDepreciation field is touched.
    ''' </summary>
    Public Shared Sub SetDepreciation(ByVal AssessmentID As String, ByVal Depreciation As Double)
        AssessmentDB.SetDepreciation(AssessmentID, Depreciation)
    End Sub


    ''' <summary>
    ''' Rebuilds a full assessment from local storage. Each child lookup uses the ID read back from
    ''' the loaded row, not the parameter, and replaces whatever child came with that row. If
    ''' AssessmentDB returns Nothing, the copy constructor throws before any child is read.
    ''' </summary>
    Public Shared Function GetAssessment(ByVal AssessmentID As String) As Assessment

        Dim theAssessment As New Assessment(AssessmentDB.getAssessment(AssessmentID))
        'Get all attached data with assessmentID
        theAssessment.TheAdditionalAdjustments = AdditionalAdjustments.getAdditionalAdjustments(theAssessment.AssessmentID)
        theAssessment.TheAssessmentPreview = AssessmentPreviewDB.getAssessmentPreview(theAssessment.AssessmentID)
        theAssessment.TheDepreciation = Depreciation.getDepreciation_AssessmentID(theAssessment.AssessmentID)
        theAssessment.TheInspector = Inspector.getInspector_AssessmentID(theAssessment.AssessmentID)
        theAssessment.TheOutputSummary = OutputSummary.getOutputSummary_AssessmentID(theAssessment.AssessmentID)
        ' The "Assessment" tag matches the one AddBasicAssessment writes with; change both
        ' together or the square-foot rows will not be found.
        theAssessment.TheSquareFoot = SquareFoot.getSquareFootForAssessment(theAssessment.AssessmentID, "Assessment")
        Return theAssessment
    End Function

    ''' <summary>
    ''' Same steps as GetAssessment, but every read goes to the server-side lookups. All of them
    ''' except square-foot go through the DB classes directly rather than the model classes' shared
    ''' methods.
    ''' </summary>
    Public Shared Function GetAssessmentFromServer(ByVal AssessmentID As String) As Assessment
        Dim theAssessment As New Assessment(AssessmentDB.getAssessmentFromServer(AssessmentID))
        'Get all attached data with assessmentID
        theAssessment.TheAdditionalAdjustments = AdditionalAdjustmentsDB.getAdditionalAdjustmentsFromServer(theAssessment.AssessmentID)
        theAssessment.TheAssessmentPreview = AssessmentPreviewDB.getAssessmentPreviewFromServer(theAssessment.AssessmentID)
        theAssessment.TheDepreciation = DepreciationDB.getDepreciation_AssessmentIDFromServer(theAssessment.AssessmentID)
        theAssessment.TheInspector = InspectorDB.getInspector_AssessmentIDFromServer(theAssessment.AssessmentID)
        theAssessment.TheOutputSummary = OutputSummaryDB.getOutputSummary_AssessmentIDFromServer(theAssessment.AssessmentID)
        ' Passes the same AssessmentID and "Assessment" tag pair as the local load in
        ' GetAssessment.
        theAssessment.TheSquareFoot = SquareFoot.getSquareFootForPropertyFromServer(theAssessment.AssessmentID, "Assessment")
        Return theAssessment
    End Function

    ''' <summary>
    ''' Rewrites the main row with an update call. The preview, depreciation, inspector, output
    ''' summary and additional adjustments go through their add or insert calls, not the update
    ''' calls UpdateAssessment uses. Square-foot data is not written here.
    ''' </summary>
    Public Shared Sub UpdateFullAssessment(ByVal theAssessment As Assessment)

        ' The first exception skips every remaining step and is passed on to the caller.
        Try
            'Add to assessment table
            AssessmentDB.updAssessment(theAssessment.AssessmentID, theAssessment.PropertyID, theAssessment.DateOfAssessment, theAssessment.LocalMultiplier, theAssessment.CommunityUse, theAssessment.BaseCostPerSF, theAssessment.DateOfLastModification, theAssessment.DamageTypeID, theAssessment.DepthOfFloodAboveFloor, theAssessment.DepthOfFlood, theAssessment.DurationOfFlood, theAssessment.UnitMeasureOfTime, theAssessment.OtherDamage, theAssessment.DateOfDamage, theAssessment.IsComplete, theAssessment.RepairRecon, theAssessment.PreExistingImprovements)

            'Add to Assessment Preview table
            AssessmentPreviewDB.AddAssessmentPreview(theAssessment.TheAssessmentPreview)

            'Add to depreciation table
            Depreciation.insertDepreciation(theAssessment.TheDepreciation)

            'Add to inspector table
            InspectorDB.insertInspector(theAssessment.TheInspector)

            'Add to OutputSummary table
            OutputSummary.insertOutputSummary(theAssessment.TheOutputSummary)

            'Add to Additional Adjustments table with assessment ID
            AdditionalAdjustments.insertAddAdjustments_Assessment(theAssessment.TheAdditionalAdjustments)
        Catch ex As Exception
            ' A bare Throw passes on the original exception with its stack trace unchanged; the
            ' Catch adds nothing else.
            Throw

        End Try


    End Sub

    ''' <summary>
    ''' Same order as UpdateFullAssessment, but every child goes through its update call.
    ''' Square-foot data is not written here either, so square-foot changes on the object are not
    ''' saved by this method.
    ''' </summary>
    Public Shared Sub UpdateAssessment(ByVal theAssessment As Assessment)
        ' As in UpdateFullAssessment, any exception ends the remaining steps and is passed on;
        ' earlier writes stay.
        Try
            'Add to assessment table
            AssessmentDB.updAssessment(theAssessment.AssessmentID, theAssessment.PropertyID, theAssessment.DateOfAssessment, theAssessment.LocalMultiplier, theAssessment.CommunityUse, theAssessment.BaseCostPerSF, theAssessment.DateOfLastModification, theAssessment.DamageTypeID, theAssessment.DepthOfFloodAboveFloor, theAssessment.DepthOfFlood, theAssessment.DurationOfFlood, theAssessment.UnitMeasureOfTime, theAssessment.OtherDamage, theAssessment.DateOfDamage, theAssessment.IsComplete, theAssessment.RepairRecon, theAssessment.PreExistingImprovements)

            'Add to Assessment Preview table
            AssessmentPreviewDB.UpdateAssessmentPreview(theAssessment.TheAssessmentPreview)

            'Add to depreciation table
            Depreciation.updDepreciation(theAssessment.TheDepreciation)

            'Add to inspector table
            InspectorDB.UpdateInspector(theAssessment.TheInspector)

            'Add to OutputSummary table
            OutputSummary.updOutputSummary(theAssessment.TheOutputSummary)

            'Add to Additional Adjustments table with assessment ID
            AdditionalAdjustments.updAdditionalAdjustments(theAssessment.TheAdditionalAdjustments)
        Catch ex As Exception
            Throw

        End Try


    End Sub

    ''' <summary>
    ''' Server counterpart of UpdateFullAssessment. Neither the preview nor square-foot data is
    ''' sent. Exceptions are passed on the same way.
    ''' </summary>
    Public Shared Sub UpdateFullAssessmentServer(ByVal theAssessment As Assessment)
        ' Main row first through AssessmentDB's server update, then each remaining child through
        ' the server insert call of its DB class.
        Try
            'Add to assessment table
            AssessmentDB.updAssessmentServer(theAssessment.AssessmentID, theAssessment.PropertyID, theAssessment.DateOfAssessment, theAssessment.LocalMultiplier, theAssessment.CommunityUse, theAssessment.BaseCostPerSF, theAssessment.DateOfLastModification, theAssessment.DamageTypeID, theAssessment.DepthOfFloodAboveFloor, theAssessment.DepthOfFlood, theAssessment.DurationOfFlood, theAssessment.UnitMeasureOfTime, theAssessment.OtherDamage, theAssessment.DateOfDamage, theAssessment.IsComplete, theAssessment.RepairRecon, theAssessment.PreExistingImprovements)

            'Add to depreciation table
            DepreciationDB.insertDepreciationServer(theAssessment.TheDepreciation)

            'Add to inspector table
            InspectorDB.insertInspectorServer(theAssessment.TheInspector)

            'Add to OutputSummary table
            OutputSummaryDB.insertOutputSummaryServer(theAssessment.TheOutputSummary)

            'Add to Additional Adjustments table with assessment ID
            AdditionalAdjustmentsDB.insertAddAdjustments_AssessmentServer(theAssessment.TheAdditionalAdjustments)
        Catch ex As Exception
            Throw

        End Try


    End Sub
End Class
