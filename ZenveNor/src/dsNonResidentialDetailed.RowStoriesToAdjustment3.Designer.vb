Option Strict Off
Option Explicit On

Partial Public Class dsNonResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtNonResidentialDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Stories() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.StoriesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Stories' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.StoriesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StructureUse() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.StructureUseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StructureUse' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.StructureUseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Sprinkler() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.SprinklerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sprinkler' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.SprinklerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Conveyance() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.ConveyanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Conveyance' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.ConveyanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Quality() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.QualityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Quality' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.QualityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InspectorName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.InspectorNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InspectorName' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.InspectorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InspectionDate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.InspectionDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InspectionDate' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.InspectionDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InspectorPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.InspectorPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InspectorPhone' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.InspectorPhoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DepthAboveFloor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.DepthAboveFloorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DepthAboveFloor' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.DepthAboveFloorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NFIPID() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.NFIPIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NFIPID' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.NFIPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FirmPanel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.FirmPanelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmPanel' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.FirmPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Suffix() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.SuffixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Suffix' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.SuffixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateOfFirmPanel() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.DateOfFirmPanelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateOfFirmPanel' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.DateOfFirmPanelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FirmZone() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.FirmZoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirmZone' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.FirmZoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BFE() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.BFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BFE' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.BFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegFloodway() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.RegFloodwayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegFloodway' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.RegFloodwayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CommunityInfo() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.CommunityInfoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CommunityInfo' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.CommunityInfoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Image1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Image1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Image1' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Image1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Image2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Image2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Image2' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Image2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalSqFt() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.TotalSqFtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalSqFt' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.TotalSqFtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CostPerSqFt() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.CostPerSqFtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerSqFt' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.CostPerSqFtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GeographicAdjustment() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.GeographicAdjustmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GeographicAdjustment' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.GeographicAdjustmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BaseCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.BaseCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCost' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.BaseCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment1NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1Name' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment1NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment1QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1Qty' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment1QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment1UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1Unit' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment1UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment1UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1UnitCost' in table 'dtNonResidentialDetail' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment1UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment1ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment1ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment1ItemCost' in table 'dtNonResidentialDetail' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment1ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment2NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2Name' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment2NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment2QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2Qty' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment2QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment2UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2Unit' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment2UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment2UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2UnitCost' in table 'dtNonResidentialDetail' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment2UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment2ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment2ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment2ItemCost' in table 'dtNonResidentialDetail' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment2ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment3NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3Name' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment3NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment3QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3Qty' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment3QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment3UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3Unit' in table 'dtNonResidentialDetail' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment3UnitColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
