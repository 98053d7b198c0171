Partial Public Class dsResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Private tabledtResidentialDetail As dtResidentialDetailDataTable
    
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    Public ReadOnly Property dtResidentialDetail() As dtResidentialDetailDataTable
        Get
            Return Me.tabledtResidentialDetail
        End Get
    End Property
    
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsResidentialDetailed = CType(MyBase.Clone,dsResidentialDetailed)
        cln.InitVars
        Return cln
    End Function
    
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    Friend Sub InitVars()
        Me.tabledtResidentialDetail = CType(MyBase.Tables("dtResidentialDetail"),dtResidentialDetailDataTable)
        If (Not (Me.tabledtResidentialDetail) Is Nothing) Then
            Me.tabledtResidentialDetail.InitVars
        End If
    End Sub
    
    Private Sub InitClass()
        Me.DataSetName = "dsResidentialDetailed"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsResidentialDetailed.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledtResidentialDetail = New dtResidentialDetailDataTable()
        MyBase.Tables.Add(Me.tabledtResidentialDetail)
    End Sub
    
    Public Delegate Sub dtResidentialDetailRowChangeEventHandler(ByVal sender As Object, ByVal e As dtResidentialDetailRowChangeEvent)
    
    Partial Public Class dtResidentialDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSubdivision, columnParcel, columnLot, columnLowestFloorElevation, columnDatum, columnCommunityName As Global.System.Data.DataColumn
        Private columnLatitude, columnLongitude, columnBName, columnBStreet, columnBCity, columnBState As Global.System.Data.DataColumn
        Private columnBZip, columnBPhone, columnBCounty, columnMName, columnMStreet, columnMCity As Global.System.Data.DataColumn
        Private columnMState, columnMZip, columnMPhone, columnMCounty, columnCareOf, columnYearOfConstruction As Global.System.Data.DataColumn
        Private columnCauseOfDamage, columnDateOfDamage, columnDurationOfFlood, columnResidenceInfo, columnType, columnFoundation As Global.System.Data.DataColumn
        Private columnSuperstructure, columnRoofCovering, columnExteriorFinish, columnHVAC, columnStory, columnQuality As Global.System.Data.DataColumn
        Private columnInspectorName, columnInspectionDate, columnInspectorPhone, columnDepthAboveFloor, columnNFIPID, columnFirmPanel As Global.System.Data.DataColumn
        Private columnSuffix, columnDateOfFirmPanel, columnFirmZone, columnBFE, columnRegFloodway, columnCommunityInfo As Global.System.Data.DataColumn
        Private columnImage1, columnImage2, columnTotalSqFt, columnCostPerSqFt, columnGeographicAdjustment, columnBaseCost As Global.System.Data.DataColumn
        Private columnAdjustment1Name, columnAdjustment1Qty, columnAdjustment1Unit, columnAdjustment1UnitCost, columnAdjustment1ItemCost, columnAdjustment2Name As Global.System.Data.DataColumn
        Private columnAdjustment2Qty, columnAdjustment2Unit, columnAdjustment2UnitCost, columnAdjustment2ItemCost, columnAdjustment3Name, columnAdjustment3Qty As Global.System.Data.DataColumn
        Private columnAdjustment3Unit, columnAdjustment3UnitCost, columnAdjustment3ItemCost, columnAdjustment4Name, columnAdjustment4Qty, columnAdjustment4Unit As Global.System.Data.DataColumn
        Private columnAdjustment4UnitCost, columnAdjustment4ItemCost, columnAdjustment5Name, columnAdjustment5Qty, columnAdjustment5Unit, columnAdjustment5UnitCost As Global.System.Data.DataColumn
        Private columnAdjustment5ItemCost, columnAdjustment6Name, columnAdjustment6Qty, columnAdjustment6Unit, columnAdjustment6UnitCost, columnAdjustment6ItemCost As Global.System.Data.DataColumn
        Private columnAdjustment7Name, columnAdjustment7Qty, columnAdjustment7Unit, columnAdjustment7UnitCost, columnAdjustment7ItemCost, columnAddAdj1Name As Global.System.Data.DataColumn
        Private columnAddAdj1Qty, columnAddAdj1UnitCost, columnAddAdj1ItemCost, columnAddAdj2Name, columnAddAdj2Qty, columnAddAdj2UnitCost As Global.System.Data.DataColumn
        Private columnAddAdj2ItemCost, columnAddAdj3Name, columnAddAdj3Qty, columnAddAdj3UnitCost, columnAddAdj3ItemCost, columnLumpSum1Name As Global.System.Data.DataColumn
        Private columnLumpSum1Cost, columnLumpSum2Name, columnLumpSum2Cost, columnTotalRefinements, columnTotalReplacementCost, columnRplcCostPerSqFt As Global.System.Data.DataColumn
        Private columnReferenceDoc, columnReferenceDate, columnDepreciationDetermination, columnDepreciationPercent, columnComputedActualCashValue, columnDepreciationOther As Global.System.Data.DataColumn
        Private columnDamage1Name, columnDamage1Percent, columnDamage1Breakdown, columnDamage1ItemCost, columnDamage1Value, columnDamage2Name As Global.System.Data.DataColumn
        Private columnDamage2Percent, columnDamage2Breakdown, columnDamage2ItemCost, columnDamage2Value, columnDamage3Name, columnDamage3Percent As Global.System.Data.DataColumn
        Private columnDamage3Breakdown, columnDamage3ItemCost, columnDamage3Value, columnDamage4Name, columnDamage4Percent, columnDamage4Breakdown As Global.System.Data.DataColumn
        Private columnDamage4ItemCost, columnDamage4Value, columnDamage5Name, columnDamage5Percent, columnDamage5Breakdown, columnDamage5ItemCost As Global.System.Data.DataColumn
        Private columnDamage5Value, columnDamage6Name, columnDamage6Percent, columnDamage6Breakdown, columnDamage6ItemCost, columnDamage6Value As Global.System.Data.DataColumn
        Private columnDamage7Name, columnDamage7Percent, columnDamage7Breakdown, columnDamage7ItemCost, columnDamage7Value, columnDamage8Name As Global.System.Data.DataColumn
        Private columnDamage8Percent, columnDamage8Breakdown, columnDamage8ItemCost, columnDamage8Value, columnDamage9Name, columnDamage9Percent As Global.System.Data.DataColumn
        Private columnDamage9Breakdown, columnDamage9ItemCost, columnDamage9Value, columnDamage10Name, columnDamage10Percent, columnDamage10Breakdown As Global.System.Data.DataColumn
        Private columnDamage10ItemCost, columnDamage10value, columnDamage11Name, columnDamage11Percent, columnDamage11Breakdown, columnDamage11ItemCost As Global.System.Data.DataColumn
        Private columnDamage11Value, columnDamage12Name, columnDamage12Percent, columnDamage12Breakdown, columnDamage12ItemCost, columnDamage12Value As Global.System.Data.DataColumn
        Private columnTotalEstimatedDamages, columnValueOfBuilding, columnCostOfRepair, columnPercentDamaged, columnPreExistingImprovements, columnAppraisal As Global.System.Data.DataColumn
        Private columnTaxAssessment, columnTaxFactor, columnTaxValue, columnContractorValue, columnCommunityValue, columnDamageMessage As Global.System.Data.DataColumn
        Private columnRepairReconstruction, columnCF1Name, columnCF1Value, columnCF2Name, columnCF2Value, columnCF3Name As Global.System.Data.DataColumn
        Private columnCF3Value, columnFloodElevation As Global.System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "dtResidentialDetail"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Public ReadOnly Property SubdivisionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubdivision
            End Get
        End Property
        Public ReadOnly Property ParcelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParcel
            End Get
        End Property
        Public ReadOnly Property LotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLot
            End Get
        End Property
        Public ReadOnly Property LowestFloorElevationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLowestFloorElevation
            End Get
        End Property
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property
        Public ReadOnly Property CommunityNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommunityName
            End Get
        End Property
        Public ReadOnly Property LatitudeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLatitude
            End Get
        End Property
        Public ReadOnly Property LongitudeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongitude
            End Get
        End Property
        Public ReadOnly Property BNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBName
            End Get
        End Property
        Public ReadOnly Property BStreetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBStreet
            End Get
        End Property
        Public ReadOnly Property BCityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBCity
            End Get
        End Property
        Public ReadOnly Property BStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBState
            End Get
        End Property
        Public ReadOnly Property BZipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBZip
            End Get
        End Property
        Public ReadOnly Property BPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBPhone
            End Get
        End Property
        Public ReadOnly Property BCountyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBCounty
            End Get
        End Property
        Public ReadOnly Property MNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMName
            End Get
        End Property
        Public ReadOnly Property MStreetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMStreet
            End Get
        End Property
        Public ReadOnly Property MCityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMCity
            End Get
        End Property
        Public ReadOnly Property MStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMState
            End Get
        End Property
        Public ReadOnly Property MZipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMZip
            End Get
        End Property
        Public ReadOnly Property MPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPhone
            End Get
        End Property
        Public ReadOnly Property MCountyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMCounty
            End Get
        End Property
        Public ReadOnly Property CareOfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCareOf
            End Get
        End Property
        Public ReadOnly Property YearOfConstructionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYearOfConstruction
            End Get
        End Property
        Public ReadOnly Property CauseOfDamageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCauseOfDamage
            End Get
        End Property
        Public ReadOnly Property DateOfDamageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateOfDamage
            End Get
        End Property
        Public ReadOnly Property DurationOfFloodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDurationOfFlood
            End Get
        End Property
        Public ReadOnly Property ResidenceInfoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResidenceInfo
            End Get
        End Property
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property
        Public ReadOnly Property FoundationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoundation
            End Get
        End Property
        Public ReadOnly Property SuperstructureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSuperstructure
            End Get
        End Property
        Public ReadOnly Property RoofCoveringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRoofCovering
            End Get
        End Property
        Public ReadOnly Property ExteriorFinishColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExteriorFinish
            End Get
        End Property
        Public ReadOnly Property HVACColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHVAC
            End Get
        End Property
        Public ReadOnly Property StoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStory
            End Get
        End Property
        Public ReadOnly Property QualityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuality
            End Get
        End Property
        Public ReadOnly Property InspectorNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInspectorName
            End Get
        End Property
        Public ReadOnly Property InspectionDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInspectionDate
            End Get
        End Property
        Public ReadOnly Property InspectorPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInspectorPhone
            End Get
        End Property
        Public ReadOnly Property DepthAboveFloorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepthAboveFloor
            End Get
        End Property
        Public ReadOnly Property NFIPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFIPID
            End Get
        End Property
        Public ReadOnly Property FirmPanelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFirmPanel
            End Get
        End Property
        Public ReadOnly Property SuffixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSuffix
            End Get
        End Property
        Public ReadOnly Property DateOfFirmPanelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateOfFirmPanel
            End Get
        End Property
        Public ReadOnly Property FirmZoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFirmZone
            End Get
        End Property
        Public ReadOnly Property BFEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBFE
            End Get
        End Property
        Public ReadOnly Property RegFloodwayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegFloodway
            End Get
        End Property
        Public ReadOnly Property CommunityInfoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommunityInfo
            End Get
        End Property
        Public ReadOnly Property Image1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnImage1
            End Get
        End Property
        Public ReadOnly Property Image2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnImage2
            End Get
        End Property
        Public ReadOnly Property TotalSqFtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalSqFt
            End Get
        End Property
        Public ReadOnly Property CostPerSqFtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerSqFt
            End Get
        End Property
        Public ReadOnly Property GeographicAdjustmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGeographicAdjustment
            End Get
        End Property
        Public ReadOnly Property BaseCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseCost
            End Get
        End Property
        Public ReadOnly Property Adjustment1NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment1Name
            End Get
        End Property
        Public ReadOnly Property Adjustment1QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment1Qty
            End Get
        End Property
        Public ReadOnly Property Adjustment1UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment1Unit
            End Get
        End Property
        Public ReadOnly Property Adjustment1UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment1UnitCost
            End Get
        End Property
        Public ReadOnly Property Adjustment1ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment1ItemCost
            End Get
        End Property
        Public ReadOnly Property Adjustment2NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment2Name
            End Get
        End Property
        Public ReadOnly Property Adjustment2QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment2Qty
            End Get
        End Property
        Public ReadOnly Property Adjustment2UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment2Unit
            End Get
        End Property
        Public ReadOnly Property Adjustment2UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment2UnitCost
            End Get
        End Property
        Public ReadOnly Property Adjustment2ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment2ItemCost
            End Get
        End Property
        Public ReadOnly Property Adjustment3NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment3Name
            End Get
        End Property
        Public ReadOnly Property Adjustment3QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment3Qty
            End Get
        End Property
        Public ReadOnly Property Adjustment3UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment3Unit
            End Get
        End Property
        Public ReadOnly Property Adjustment3UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment3UnitCost
            End Get
        End Property
        Public ReadOnly Property Adjustment3ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment3ItemCost
            End Get
        End Property
        Public ReadOnly Property Adjustment4NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment4Name
            End Get
        End Property
        Public ReadOnly Property Adjustment4QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment4Qty
            End Get
        End Property
        Public ReadOnly Property Adjustment4UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment4Unit
            End Get
        End Property
        Public ReadOnly Property Adjustment4UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment4UnitCost
            End Get
        End Property
        Public ReadOnly Property Adjustment4ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment4ItemCost
            End Get
        End Property
        Public ReadOnly Property Adjustment5NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment5Name
            End Get
        End Property
        Public ReadOnly Property Adjustment5QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment5Qty
            End Get
        End Property
        Public ReadOnly Property Adjustment5UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment5Unit
            End Get
        End Property
        Public ReadOnly Property Adjustment5UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment5UnitCost
            End Get
        End Property
        Public ReadOnly Property Adjustment5ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment5ItemCost
            End Get
        End Property
        Public ReadOnly Property Adjustment6NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment6Name
            End Get
        End Property
        Public ReadOnly Property Adjustment6QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment6Qty
            End Get
        End Property
        Public ReadOnly Property Adjustment6UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment6Unit
            End Get
        End Property
        Public ReadOnly Property Adjustment6UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment6UnitCost
            End Get
        End Property
        Public ReadOnly Property Adjustment6ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment6ItemCost
            End Get
        End Property
        Public ReadOnly Property Adjustment7NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment7Name
            End Get
        End Property
        Public ReadOnly Property Adjustment7QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment7Qty
            End Get
        End Property
        Public ReadOnly Property Adjustment7UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment7Unit
            End Get
        End Property
        Public ReadOnly Property Adjustment7UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment7UnitCost
            End Get
        End Property
        Public ReadOnly Property Adjustment7ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustment7ItemCost
            End Get
        End Property
        Public ReadOnly Property AddAdj1NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj1Name
            End Get
        End Property
        Public ReadOnly Property AddAdj1QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj1Qty
            End Get
        End Property
        Public ReadOnly Property AddAdj1UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj1UnitCost
            End Get
        End Property
        Public ReadOnly Property AddAdj1ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj1ItemCost
            End Get
        End Property
        Public ReadOnly Property AddAdj2NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj2Name
            End Get
        End Property
        Public ReadOnly Property AddAdj2QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj2Qty
            End Get
        End Property
        Public ReadOnly Property AddAdj2UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj2UnitCost
            End Get
        End Property
        Public ReadOnly Property AddAdj2ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj2ItemCost
            End Get
        End Property
        Public ReadOnly Property AddAdj3NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj3Name
            End Get
        End Property
        Public ReadOnly Property AddAdj3QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj3Qty
            End Get
        End Property
        Public ReadOnly Property AddAdj3UnitCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj3UnitCost
            End Get
        End Property
        Public ReadOnly Property AddAdj3ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddAdj3ItemCost
            End Get
        End Property
        Public ReadOnly Property LumpSum1NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLumpSum1Name
            End Get
        End Property
        Public ReadOnly Property LumpSum1CostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLumpSum1Cost
            End Get
        End Property
        Public ReadOnly Property LumpSum2NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLumpSum2Name
            End Get
        End Property
        Public ReadOnly Property LumpSum2CostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLumpSum2Cost
            End Get
        End Property
        Public ReadOnly Property TotalRefinementsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalRefinements
            End Get
        End Property
        Public ReadOnly Property TotalReplacementCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalReplacementCost
            End Get
        End Property
        Public ReadOnly Property RplcCostPerSqFtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRplcCostPerSqFt
            End Get
        End Property
        Public ReadOnly Property ReferenceDocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferenceDoc
            End Get
        End Property
        Public ReadOnly Property ReferenceDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferenceDate
            End Get
        End Property
        Public ReadOnly Property DepreciationDeterminationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationDetermination
            End Get
        End Property
        Public ReadOnly Property DepreciationPercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationPercent
            End Get
        End Property
        Public ReadOnly Property ComputedActualCashValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComputedActualCashValue
            End Get
        End Property
        Public ReadOnly Property DepreciationOtherColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationOther
            End Get
        End Property
        Public ReadOnly Property Damage1NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage1Name
            End Get
        End Property
        Public ReadOnly Property Damage1PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage1Percent
            End Get
        End Property
        Public ReadOnly Property Damage1BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage1Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage1ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage1ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage1ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage1Value
            End Get
        End Property
        Public ReadOnly Property Damage2NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage2Name
            End Get
        End Property
        Public ReadOnly Property Damage2PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage2Percent
            End Get
        End Property
        Public ReadOnly Property Damage2BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage2Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage2ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage2ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage2ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage2Value
            End Get
        End Property
        Public ReadOnly Property Damage3NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage3Name
            End Get
        End Property
        Public ReadOnly Property Damage3PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage3Percent
            End Get
        End Property
        Public ReadOnly Property Damage3BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage3Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage3ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage3ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage3ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage3Value
            End Get
        End Property
        Public ReadOnly Property Damage4NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage4Name
            End Get
        End Property
        Public ReadOnly Property Damage4PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage4Percent
            End Get
        End Property
        Public ReadOnly Property Damage4BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage4Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage4ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage4ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage4ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage4Value
            End Get
        End Property
        Public ReadOnly Property Damage5NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5Name
            End Get
        End Property
        Public ReadOnly Property Damage5PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5Percent
            End Get
        End Property
        Public ReadOnly Property Damage5BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage5ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage5ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5Value
            End Get
        End Property
        Public ReadOnly Property Damage6NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6Name
            End Get
        End Property
        Public ReadOnly Property Damage6PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6Percent
            End Get
        End Property
        Public ReadOnly Property Damage6BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage6ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage6ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6Value
            End Get
        End Property
        Public ReadOnly Property Damage7NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7Name
            End Get
        End Property
        Public ReadOnly Property Damage7PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7Percent
            End Get
        End Property
        Public ReadOnly Property Damage7BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage7ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage7ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7Value
            End Get
        End Property
        Public ReadOnly Property Damage8NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage8Name
            End Get
        End Property
        Public ReadOnly Property Damage8PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage8Percent
            End Get
        End Property
        Public ReadOnly Property Damage8BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage8Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage8ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage8ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage8ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage8Value
            End Get
        End Property
        Public ReadOnly Property Damage9NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage9Name
            End Get
        End Property
        Public ReadOnly Property Damage9PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage9Percent
            End Get
        End Property
        Public ReadOnly Property Damage9BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage9Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage9ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage9ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage9ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage9Value
            End Get
        End Property
        Public ReadOnly Property Damage10NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage10Name
            End Get
        End Property
        Public ReadOnly Property Damage10PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage10Percent
            End Get
        End Property
        Public ReadOnly Property Damage10BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage10Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage10ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage10ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage10valueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage10value
            End Get
        End Property
        Public ReadOnly Property Damage11NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage11Name
            End Get
        End Property
        Public ReadOnly Property Damage11PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage11Percent
            End Get
        End Property
        Public ReadOnly Property Damage11BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage11Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage11ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage11ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage11ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage11Value
            End Get
        End Property
        Public ReadOnly Property Damage12NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage12Name
            End Get
        End Property
        Public ReadOnly Property Damage12PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage12Percent
            End Get
        End Property
        Public ReadOnly Property Damage12BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage12Breakdown
            End Get
        End Property
        Public ReadOnly Property Damage12ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage12ItemCost
            End Get
        End Property
        Public ReadOnly Property Damage12ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage12Value
            End Get
        End Property
        Public ReadOnly Property TotalEstimatedDamagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalEstimatedDamages
            End Get
        End Property
        Public ReadOnly Property ValueOfBuildingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValueOfBuilding
            End Get
        End Property
        Public ReadOnly Property CostOfRepairColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostOfRepair
            End Get
        End Property
        Public ReadOnly Property PercentDamagedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercentDamaged
            End Get
        End Property
        Public ReadOnly Property PreExistingImprovementsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreExistingImprovements
            End Get
        End Property
        Public ReadOnly Property AppraisalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppraisal
            End Get
        End Property
        Public ReadOnly Property TaxAssessmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxAssessment
            End Get
        End Property
        Public ReadOnly Property TaxFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxFactor
            End Get
        End Property
        Public ReadOnly Property TaxValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxValue
            End Get
        End Property
        Public ReadOnly Property ContractorValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContractorValue
            End Get
        End Property
        Public ReadOnly Property CommunityValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommunityValue
            End Get
        End Property
        Public ReadOnly Property DamageMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamageMessage
            End Get
        End Property
        Public ReadOnly Property RepairReconstructionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepairReconstruction
            End Get
        End Property
        Public ReadOnly Property CF1NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF1Name
            End Get
        End Property
        Public ReadOnly Property CF1ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF1Value
            End Get
        End Property
        Public ReadOnly Property CF2NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF2Name
            End Get
        End Property
        Public ReadOnly Property CF2ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF2Value
            End Get
        End Property
        Public ReadOnly Property CF3NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF3Name
            End Get
        End Property
        Public ReadOnly Property CF3ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF3Value
            End Get
        End Property
        Public ReadOnly Property FloodElevationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFloodElevation
            End Get
        End Property
        
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtResidentialDetailRow
            Get
                Return CType(Me.Rows(index),dtResidentialDetailRow)
            End Get
        End Property
        
        Public Overloads Sub AdddtResidentialDetailRow(ByVal row As dtResidentialDetailRow)
            Me.Rows.Add(row)
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class dtResidentialDetailRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtResidentialDetailRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtResidentialDetailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtResidentialDetailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
End Class
