Partial Public Class dsNonResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtNonResidentialDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment3UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3UnitCost' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment3UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment3ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3ItemCost' in table 'dtNonResidentialDetail' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment3ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment4NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4Name' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment4NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment4QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4Qty' in table 'dtNonResidentialDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment4QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment4UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4Unit' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment4UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment4UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4UnitCost' in table 'dtNonResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment4UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment4ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4ItemCost' in table 'dtNonResidentialDetail' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment4ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment5NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5Name' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment5NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment5QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5Qty' in table 'dtNonResidentialDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment5QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment5UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5Unit' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment5UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment5UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5UnitCost' in table 'dtNonResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment5UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment5ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5ItemCost' in table 'dtNonResidentialDetail' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment5ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment6NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6Name' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment6NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment6QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6Qty' in table 'dtNonResidentialDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment6QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment6UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6Unit' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment6UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment6UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6UnitCost' in table 'dtNonResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment6UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.Adjustment6ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6ItemCost' in table 'dtNonResidentialDetail' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.Adjustment6ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj1Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj1NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj1Name' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj1NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj1Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj1QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj1Qty' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj1QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj1UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj1UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj1UnitCost' in table 'dtNonResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj1UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj1ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj1ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj1ItemCost' in table 'dtNonResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj1ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj2Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj2NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj2Name' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj2NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj2Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj2QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj2Qty' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj2QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj2UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj2UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj2UnitCost' in table 'dtNonResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj2UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj2ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj2ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj2ItemCost' in table 'dtNonResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj2ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj3Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj3NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj3Name' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj3NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj3Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj3QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj3Qty' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj3QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj3UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj3UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj3UnitCost' in table 'dtNonResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj3UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj3ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.AddAdj3ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj3ItemCost' in table 'dtNonResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.AddAdj3ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LumpSum1Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.LumpSum1NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LumpSum1Name' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.LumpSum1NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LumpSum1Cost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.LumpSum1CostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LumpSum1Cost' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.LumpSum1CostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LumpSum2Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.LumpSum2NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LumpSum2Name' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.LumpSum2NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LumpSum2Cost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.LumpSum2CostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LumpSum2Cost' in table 'dtNonResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.LumpSum2CostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalRefinements() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.TotalRefinementsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalRefinements' in table 'dtNonResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.TotalRefinementsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalReplacementCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtNonResidentialDetail.TotalReplacementCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalReplacementCost' in table 'dtNonResidentialDetail' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtNonResidentialDetail.TotalReplacementCostColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
