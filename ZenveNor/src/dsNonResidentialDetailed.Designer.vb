Partial Public Class dsNonResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtNonResidentialDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDamage5Percent As Global.System.Data.DataColumn
        
        Private columnDamage5Breakdown As Global.System.Data.DataColumn
        
        Private columnDamage5ItemCost As Global.System.Data.DataColumn
        
        Private columnDamage5Value As Global.System.Data.DataColumn
        
        Private columnDamage6Name As Global.System.Data.DataColumn
        
        Private columnDamage6Percent As Global.System.Data.DataColumn
        
        Private columnDamage6Breakdown As Global.System.Data.DataColumn
        
        Private columnDamage6ItemCost As Global.System.Data.DataColumn
        
        Private columnDamage6Value As Global.System.Data.DataColumn
        
        Private columnDamage7Name As Global.System.Data.DataColumn
        
        Private columnDamage7Percent As Global.System.Data.DataColumn
        
        Private columnDamage7Breakdown As Global.System.Data.DataColumn
        
        Private columnDamage7ItemCost As Global.System.Data.DataColumn
        
        Private columnDamage7Value As Global.System.Data.DataColumn
        
        Private columnTotalEstimatedDamages As Global.System.Data.DataColumn
        
        Private columnValueOfBuilding As Global.System.Data.DataColumn
        
        Private columnCostOfRepair As Global.System.Data.DataColumn
        
        Private columnPercentDamaged As Global.System.Data.DataColumn
        
        Private columnPreExistingImprovements As Global.System.Data.DataColumn
        
        Private columnAppraisal As Global.System.Data.DataColumn
        
        Private columnTaxAssessment As Global.System.Data.DataColumn
        
        Private columnTaxFactor As Global.System.Data.DataColumn
        
        Private columnTaxValue As Global.System.Data.DataColumn
        
        Private columnContractorValue As Global.System.Data.DataColumn
        
        Private columnCommunityValue As Global.System.Data.DataColumn
        
        Private columnDamageMessage As Global.System.Data.DataColumn
        
        Private columnRepairReconstruction As Global.System.Data.DataColumn
        
        Private columnCF1Name As Global.System.Data.DataColumn
        
        Private columnCF1Value As Global.System.Data.DataColumn
        
        Private columnCF2Name As Global.System.Data.DataColumn
        
        Private columnCF2Value As Global.System.Data.DataColumn
        
        Private columnCF3Name As Global.System.Data.DataColumn
        
        Private columnCF3Value As Global.System.Data.DataColumn
        
        Private columnFloodElevation As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage5PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5Percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage5BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5Breakdown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage5ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5ItemCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage5ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage5Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage6NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage6PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6Percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage6BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6Breakdown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage6ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6ItemCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage6ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage6Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage7NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage7PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7Percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage7BreakdownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7Breakdown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage7ItemCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7ItemCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Damage7ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamage7Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalEstimatedDamagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalEstimatedDamages
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ValueOfBuildingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValueOfBuilding
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CostOfRepairColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostOfRepair
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PercentDamagedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercentDamaged
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PreExistingImprovementsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreExistingImprovements
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AppraisalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppraisal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TaxAssessmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxAssessment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TaxFactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxFactor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TaxValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaxValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ContractorValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContractorValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CommunityValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommunityValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DamageMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDamageMessage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RepairReconstructionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepairReconstruction
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CF1NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF1Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CF1ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF1Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CF2NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF2Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CF2ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF2Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CF3NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF3Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CF3ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCF3Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FloodElevationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFloodElevation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtNonResidentialDetailRow
            Get
                Return CType(Me.Rows(index),dtNonResidentialDetailRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtNonResidentialDetailRowChanging As dtNonResidentialDetailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtNonResidentialDetailRowChanged As dtNonResidentialDetailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtNonResidentialDetailRowDeleting As dtNonResidentialDetailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtNonResidentialDetailRowDeleted As dtNonResidentialDetailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AdddtNonResidentialDetailRow(ByVal row As dtNonResidentialDetailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AdddtNonResidentialDetailRow( _
                    ByVal Subdivision As String,  _
                    ByVal Parcel As String,  _
                    ByVal Lot As String,  _
                    ByVal LowestFloorElevation As String,  _
                    ByVal Datum As String,  _
                    ByVal CommunityName As String,  _
                    ByVal Latitude As String,  _
                    ByVal Longitude As String,  _
                    ByVal BName As String,  _
                    ByVal BStreet As String,  _
                    ByVal BCity As String,  _
                    ByVal BState As String,  _
                    ByVal BZip As String,  _
                    ByVal BPhone As String,  _
                    ByVal BCounty As String,  _
                    ByVal MName As String,  _
                    ByVal MStreet As String,  _
                    ByVal MCity As String,  _
                    ByVal MState As String,  _
                    ByVal MZip As String,  _
                    ByVal MPhone As String,  _
                    ByVal MCounty As String,  _
                    ByVal CareOf As String,  _
                    ByVal YearOfConstruction As String,  _
                    ByVal CauseOfDamage As String,  _
                    ByVal DateOfDamage As String,  _
                    ByVal DurationOfFlood As String,  _
                    ByVal ResidenceInfo As String,  _
                    ByVal Stories As String,  _
                    ByVal StructureUse As String,  _
                    ByVal Sprinkler As String,  _
                    ByVal Conveyance As String,  _
                    ByVal Quality As String,  _
                    ByVal InspectorName As String,  _
                    ByVal InspectionDate As String,  _
                    ByVal InspectorPhone As String,  _
                    ByVal DepthAboveFloor As String,  _
                    ByVal NFIPID As String,  _
                    ByVal FirmPanel As String,  _
                    ByVal Suffix As String,  _
                    ByVal DateOfFirmPanel As String,  _
                    ByVal FirmZone As String,  _
                    ByVal BFE As String,  _
                    ByVal RegFloodway As String,  _
                    ByVal CommunityInfo As String,  _
                    ByVal Image1 As String,  _
                    ByVal Image2 As String,  _
                    ByVal TotalSqFt As String,  _
                    ByVal CostPerSqFt As String,  _
                    ByVal GeographicAdjustment As String,  _
                    ByVal BaseCost As String,  _
                    ByVal Adjustment1Name As String,  _
                    ByVal Adjustment1Qty As String,  _
                    ByVal Adjustment1Unit As String,  _
                    ByVal Adjustment1UnitCost As String,  _
                    ByVal Adjustment1ItemCost As String,  _
                    ByVal Adjustment2Name As String,  _
                    ByVal Adjustment2Qty As String,  _
                    ByVal Adjustment2Unit As String,  _
                    ByVal Adjustment2UnitCost As String,  _
                    ByVal Adjustment2ItemCost As String,  _
                    ByVal Adjustment3Name As String,  _
                    ByVal Adjustment3Qty As String,  _
                    ByVal Adjustment3Unit As String,  _
                    ByVal Adjustment3UnitCost As String,  _
                    ByVal Adjustment3ItemCost As String,  _
                    ByVal Adjustment4Name As String,  _
                    ByVal Adjustment4Qty As String,  _
                    ByVal Adjustment4Unit As String,  _
                    ByVal Adjustment4UnitCost As String,  _
                    ByVal Adjustment4ItemCost As String,  _
                    ByVal Adjustment5Name As String,  _
                    ByVal Adjustment5Qty As String,  _
                    ByVal Adjustment5Unit As String,  _
                    ByVal Adjustment5UnitCost As String,  _
                    ByVal Adjustment5ItemCost As String,  _
                    ByVal Adjustment6Name As String,  _
                    ByVal Adjustment6Qty As String,  _
                    ByVal Adjustment6Unit As String,  _
                    ByVal Adjustment6UnitCost As String,  _
                    ByVal Adjustment6ItemCost As String,  _
                    ByVal AddAdj1Name As String,  _
                    ByVal AddAdj1Qty As String,  _
                    ByVal AddAdj1UnitCost As String,  _
                    ByVal AddAdj1ItemCost As String,  _
                    ByVal AddAdj2Name As String,  _
                    ByVal AddAdj2Qty As String,  _
                    ByVal AddAdj2UnitCost As String,  _
                    ByVal AddAdj2ItemCost As String,  _
                    ByVal AddAdj3Name As String,  _
                    ByVal AddAdj3Qty As String,  _
                    ByVal AddAdj3UnitCost As String,  _
                    ByVal AddAdj3ItemCost As String,  _
                    ByVal LumpSum1Name As String,  _
                    ByVal LumpSum1Cost As String,  _
                    ByVal LumpSum2Name As String,  _
                    ByVal LumpSum2Cost As String,  _
                    ByVal TotalRefinements As String,  _
                    ByVal TotalReplacementCost As String,  _
                    ByVal RplcCostPerSqFt As String,  _
                    ByVal ReferenceDoc As String,  _
                    ByVal ReferenceDate As String,  _
                    ByVal DepreciationDetermination As String,  _
                    ByVal DepreciationPercent As String,  _
                    ByVal ComputedActualCashValue As String,  _
                    ByVal DepreciationOther As String,  _
                    ByVal Damage1Name As String,  _
                    ByVal Damage1Percent As String,  _
                    ByVal Damage1Breakdown As String,  _
                    ByVal Damage1ItemCost As String,  _
                    ByVal Damage1Value As String,  _
                    ByVal Damage2Name As String,  _
                    ByVal Damage2Percent As String,  _
                    ByVal Damage2Breakdown As String,  _
                    ByVal Damage2ItemCost As String,  _
                    ByVal Damage2Value As String,  _
                    ByVal Damage3Name As String,  _
                    ByVal Damage3Percent As String,  _
                    ByVal Damage3Breakdown As String,  _
                    ByVal Damage3ItemCost As String,  _
                    ByVal Damage3Value As String,  _
                    ByVal Damage4Name As String,  _
                    ByVal Damage4Percent As String,  _
                    ByVal Damage4Breakdown As String,  _
                    ByVal Damage4ItemCost As String,  _
                    ByVal Damage4Value As String,  _
                    ByVal Damage5Name As String,  _
                    ByVal Damage5Percent As String,  _
                    ByVal Damage5Breakdown As String,  _
                    ByVal Damage5ItemCost As String,  _
                    ByVal Damage5Value As String,  _
                    ByVal Damage6Name As String,  _
                    ByVal Damage6Percent As String,  _
                    ByVal Damage6Breakdown As String,  _
                    ByVal Damage6ItemCost As String,  _
                    ByVal Damage6Value As String,  _
                    ByVal Damage7Name As String,  _
                    ByVal Damage7Percent As String,  _
                    ByVal Damage7Breakdown As String,  _
                    ByVal Damage7ItemCost As String,  _
                    ByVal Damage7Value As String,  _
                    ByVal TotalEstimatedDamages As String,  _
                    ByVal ValueOfBuilding As String,  _
                    ByVal CostOfRepair As String,  _
                    ByVal PercentDamaged As String,  _
                    ByVal PreExistingImprovements As String,  _
                    ByVal Appraisal As String,  _
                    ByVal TaxAssessment As String,  _
                    ByVal TaxFactor As String,  _
                    ByVal TaxValue As String,  _
                    ByVal ContractorValue As String,  _
                    ByVal CommunityValue As String,  _
                    ByVal DamageMessage As String,  _
                    ByVal RepairReconstruction As String,  _
                    ByVal CF1Name As String,  _
                    ByVal CF1Value As String,  _
                    ByVal CF2Name As String,  _
                    ByVal CF2Value As String,  _
                    ByVal CF3Name As String,  _
                    ByVal CF3Value As String,  _
                    ByVal FloodElevation As String) As dtNonResidentialDetailRow
            Dim rowdtNonResidentialDetailRow As dtNonResidentialDetailRow = CType(Me.NewRow,dtNonResidentialDetailRow)
            Dim columnValuesArray() As Object = New Object() {Subdivision, Parcel, Lot, LowestFloorElevation, Datum, CommunityName, Latitude, Longitude, BName, BStreet, BCity, BState, BZip, BPhone, BCounty, MName, MStreet, MCity, MState, MZip, MPhone, MCounty, CareOf, YearOfConstruction, CauseOfDamage, DateOfDamage, DurationOfFlood, ResidenceInfo, Stories, StructureUse, Sprinkler, Conveyance, Quality, InspectorName, InspectionDate, InspectorPhone, DepthAboveFloor, NFIPID, FirmPanel, Suffix, DateOfFirmPanel, FirmZone, BFE, RegFloodway, CommunityInfo, Image1, Image2, TotalSqFt, CostPerSqFt, GeographicAdjustment, BaseCost, Adjustment1Name, Adjustment1Qty, Adjustment1Unit, Adjustment1UnitCost, Adjustment1ItemCost, Adjustment2Name, Adjustment2Qty, Adjustment2Unit, Adjustment2UnitCost, Adjustment2ItemCost, Adjustment3Name, Adjustment3Qty, Adjustment3Unit, Adjustment3UnitCost, Adjustment3ItemCost, Adjustment4Name, Adjustment4Qty, Adjustment4Unit, Adjustment4UnitCost, Adjustment4ItemCost, Adjustment5Name, Adjustment5Qty, Adjustment5Unit, Adjustment5UnitCost, Adjustment5ItemCost, Adjustment6Name, Adjustment6Qty, Adjustment6Unit, Adjustment6UnitCost, Adjustment6ItemCost, AddAdj1Name, AddAdj1Qty, AddAdj1UnitCost, AddAdj1ItemCost, AddAdj2Name, AddAdj2Qty, AddAdj2UnitCost, AddAdj2ItemCost, AddAdj3Name, AddAdj3Qty, AddAdj3UnitCost, AddAdj3ItemCost, LumpSum1Name, LumpSum1Cost, LumpSum2Name, LumpSum2Cost, TotalRefinements, TotalReplacementCost, RplcCostPerSqFt, ReferenceDoc, ReferenceDate, DepreciationDetermination, DepreciationPercent, ComputedActualCashValue, DepreciationOther, Damage1Name, Damage1Percent, Damage1Breakdown, Damage1ItemCost, Damage1Value, Damage2Name, Damage2Percent, Damage2Breakdown, Damage2ItemCost, Damage2Value, Damage3Name, Damage3Percent, Damage3Breakdown, Damage3ItemCost, Damage3Value, Damage4Name, Damage4Percent, Damage4Breakdown, Damage4ItemCost, Damage4Value, Damage5Name, Damage5Percent, Damage5Breakdown, Damage5ItemCost, Damage5Value, Damage6Name, Damage6Percent, Damage6Breakdown, Damage6ItemCost, Damage6Value, Damage7Name, Damage7Percent, Damage7Breakdown, Damage7ItemCost, Damage7Value, TotalEstimatedDamages, ValueOfBuilding, CostOfRepair, PercentDamaged, PreExistingImprovements, Appraisal, TaxAssessment, TaxFactor, TaxValue, ContractorValue, CommunityValue, DamageMessage, RepairReconstruction, CF1Name, CF1Value, CF2Name, CF2Value, CF3Name, CF3Value, FloodElevation}
            rowdtNonResidentialDetailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtNonResidentialDetailRow)
            Return rowdtNonResidentialDetailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtNonResidentialDetailDataTable = CType(MyBase.Clone,dtNonResidentialDetailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtNonResidentialDetailDataTable()
        End Function
        
    End Class
    
End Class
