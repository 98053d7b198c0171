Option Strict Off
Option Explicit On

Partial Public Class dsResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtResidentialDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment3NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment3NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment3QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3Qty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment3QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment3UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3Unit' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment3UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment3UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3UnitCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment3UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment3ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment3ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment3ItemCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment3ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment4NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment4NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment4QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4Qty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment4QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment4UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4Unit' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment4UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment4UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4UnitCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment4UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment4ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment4ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment4ItemCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment4ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment5NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment5NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment5QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5Qty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment5QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment5UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5Unit' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment5UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment5UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5UnitCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment5UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment5ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment5ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment5ItemCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment5ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment6NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment6NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment6QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6Qty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment6QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment6UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6Unit' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment6UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment6UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6UnitCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment6UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment6ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment6ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment6ItemCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment6ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment7Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment7NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment7Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment7NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment7Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment7QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment7Qty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment7QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment7Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment7UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment7Unit' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment7UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment7UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment7UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment7UnitCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment7UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Adjustment7ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Adjustment7ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adjustment7ItemCost' in table 'dtResidentialDetail' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Adjustment7ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj1Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj1NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj1Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj1NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj1Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj1QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj1Qty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj1QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj1UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj1UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj1UnitCost' in table 'dtResidentialDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj1UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj1ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj1ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj1ItemCost' in table 'dtResidentialDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj1ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj2Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj2NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj2Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj2NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj2Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj2QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj2Qty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj2QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj2UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj2UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj2UnitCost' in table 'dtResidentialDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj2UnitCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj2ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj2ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj2ItemCost' in table 'dtResidentialDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj2ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj3Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj3NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj3Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj3NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj3Qty() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj3QtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj3Qty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj3QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddAdj3UnitCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.AddAdj3UnitCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddAdj3UnitCost' in table 'dtResidentialDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.AddAdj3UnitCostColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
