Partial Public Class dsNonResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Private tabledtNonResidentialDetail As dtNonResidentialDetailDataTable
    
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    Public ReadOnly Property dtNonResidentialDetail() As dtNonResidentialDetailDataTable
        Get
            Return Me.tabledtNonResidentialDetail
        End Get
    End Property
    
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsNonResidentialDetailed = CType(MyBase.Clone,dsNonResidentialDetailed)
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
        Me.tabledtNonResidentialDetail = CType(MyBase.Tables("dtNonResidentialDetail"),dtNonResidentialDetailDataTable)
        If (Not (Me.tabledtNonResidentialDetail) Is Nothing) Then
            Me.tabledtNonResidentialDetail.InitVars
        End If
    End Sub
    
    Private Sub InitClass()
        Me.DataSetName = "dsNonResidentialDetailed"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsNonResidentialDetailed.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledtNonResidentialDetail = New dtNonResidentialDetailDataTable()
        MyBase.Tables.Add(Me.tabledtNonResidentialDetail)
    End Sub
    
    Public Delegate Sub dtNonResidentialDetailRowChangeEventHandler(ByVal sender As Object, ByVal e As dtNonResidentialDetailRowChangeEvent)
    
    Partial Public Class dtNonResidentialDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Sub New()
            MyBase.New
            Me.TableName = "dtNonResidentialDetail"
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
        Public ReadOnly Property StoriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStories
            End Get
        End Property
        Public ReadOnly Property StructureUseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStructureUse
            End Get
        End Property
        Public ReadOnly Property SprinklerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSprinkler
            End Get
        End Property
        Public ReadOnly Property ConveyanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConveyance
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
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class dtNonResidentialDetailRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtNonResidentialDetailRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As dtNonResidentialDetailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As dtNonResidentialDetailRow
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
