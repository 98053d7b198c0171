Option Strict Off
Option Explicit On

Partial Public Class dsResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtResidentialDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj3ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj3ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj3ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj3ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LumpSum1Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.LumpSum1NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LumpSum1Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.LumpSum1NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LumpSum1Cost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.LumpSum1CostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LumpSum1Cost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.LumpSum1CostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LumpSum2Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.LumpSum2NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LumpSum2Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.LumpSum2NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LumpSum2Cost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.LumpSum2CostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LumpSum2Cost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.LumpSum2CostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalRefinements() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.TotalRefinementsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalRefinements' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.TotalRefinementsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalReplacementCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.TotalReplacementCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalReplacementCost' in table 'dtResidentialDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.TotalReplacementCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RplcCostPerSqFt() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.RplcCostPerSqFtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RplcCostPerSqFt' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.RplcCostPerSqFtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReferenceDoc() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.ReferenceDocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferenceDoc' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.ReferenceDocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReferenceDate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.ReferenceDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferenceDate' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.ReferenceDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DepreciationDetermination() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.DepreciationDeterminationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DepreciationDetermination' in table 'dtResidentialDetail' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.DepreciationDeterminationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DepreciationPercent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.DepreciationPercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DepreciationPercent' in table 'dtResidentialDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.DepreciationPercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ComputedActualCashValue() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.ComputedActualCashValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ComputedActualCashValue' in table 'dtResidentialDetail' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.ComputedActualCashValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DepreciationOther() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.DepreciationOtherColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DepreciationOther' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.DepreciationOtherColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage1Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage1NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage1Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage1NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage1Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage1PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage1Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage1PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage1Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage1BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage1Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage1BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage1ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage1ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage1ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage1ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage1Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage1ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage1Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage1ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage2Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage2NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage2Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage2NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage2Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage2PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage2Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage2PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage2Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage2BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage2Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage2BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage2ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage2ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage2ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage2ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage2Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage2ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage2Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage2ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage3Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage3NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage3Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage3NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage3Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage3PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage3Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage3PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage3Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage3BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage3Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage3BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage3ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage3ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage3ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage3ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage3Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage3ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage3Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage3ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage4Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage4NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage4Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage4NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage4Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage4PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage4Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage4PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage4Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage4BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage4Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage4BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage4ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage4ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage4ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage4ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage4Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage4ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage4Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage4ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage5Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage5NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage5Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage5NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage5Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage5PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage5Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage5PercentColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
