Option Strict Off
Option Explicit On

Partial Public Class dsResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtResidentialDetailRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtResidentialDetail As dtResidentialDetailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ResidenceInfo() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.ResidenceInfoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResidenceInfo' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.ResidenceInfoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property [Type]() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.TypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Type' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Foundation() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.FoundationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Foundation' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.FoundationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Superstructure() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.SuperstructureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Superstructure' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.SuperstructureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RoofCovering() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.RoofCoveringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RoofCovering' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.RoofCoveringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ExteriorFinish() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.ExteriorFinishColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExteriorFinish' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.ExteriorFinishColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HVAC() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.HVACColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HVAC' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.HVACColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Story() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.StoryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Story' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.StoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Quality() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.QualityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Quality' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.QualityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InspectorName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.InspectorNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InspectorName' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.InspectorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InspectionDate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.InspectionDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InspectionDate' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.InspectionDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InspectorPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.InspectorPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InspectorPhone' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.InspectorPhoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DepthAboveFloor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.DepthAboveFloorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DepthAboveFloor' in table 'dtResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.DepthAboveFloorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NFIPID() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.NFIPIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NFIPID' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.NFIPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FirmPanel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.FirmPanelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmPanel' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.FirmPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Suffix() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.SuffixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Suffix' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.SuffixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateOfFirmPanel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.DateOfFirmPanelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateOfFirmPanel' in table 'dtResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.DateOfFirmPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FirmZone() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.FirmZoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmZone' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.FirmZoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BFE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.BFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BFE' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.BFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegFloodway() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.RegFloodwayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegFloodway' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.RegFloodwayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CommunityInfo() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.CommunityInfoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CommunityInfo' in table 'dtResidentialDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.CommunityInfoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Image1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Image1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Image1' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Image1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Image2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Image2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Image2' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Image2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalSqFt() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.TotalSqFtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalSqFt' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.TotalSqFtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CostPerSqFt() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.CostPerSqFtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerSqFt' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.CostPerSqFtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GeographicAdjustment() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.GeographicAdjustmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GeographicAdjustment' in table 'dtResidentialDetail' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.GeographicAdjustmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BaseCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.BaseCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.BaseCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment1NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1Name' in table 'dtResidentialDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment1NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment1QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1Qty' in table 'dtResidentialDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment1QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment1UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1Unit' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment1UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment1UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1UnitCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment1UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment1ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1ItemCost' in table 'dtResidentialDetail' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment1ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment2NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2Name' in table 'dtResidentialDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment2NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment2QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2Qty' in table 'dtResidentialDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment2QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment2UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2Unit' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment2UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment2UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2UnitCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment2UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment2ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2ItemCost' in table 'dtResidentialDetail' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment2ItemCostColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
