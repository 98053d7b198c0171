Option Strict Off
Option Explicit On

Partial Public Class dsResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtResidentialDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage5Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage5BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage5Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage5BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage5ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage5ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage5ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage5ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage5Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage5ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage5Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage5ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage6Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage6NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage6Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage6NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage6Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage6PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage6Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage6PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage6Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage6BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage6Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage6BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage6ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage6ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage6ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage6ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage6Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage6ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage6Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage6ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage7Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage7NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage7Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage7NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage7Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage7PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage7Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage7PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage7Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage7BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage7Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage7BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage7ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage7ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage7ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage7ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage7Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage7ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage7Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage7ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage8Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage8NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage8Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage8NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage8Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage8PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage8Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage8PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage8Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage8BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage8Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage8BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage8ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage8ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage8ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage8ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage8Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage8ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage8Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage8ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage9Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage9NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage9Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage9NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage9Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage9PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage9Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage9PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage9Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage9BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage9Breakdown' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage9BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage9ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage9ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage9ItemCost' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage9ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage9Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage9ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage9Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage9ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage10Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage10NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage10Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage10NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage10Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage10PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage10Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage10PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage10Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage10BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage10Breakdown' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage10BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage10ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage10ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage10ItemCost' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage10ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage10value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage10valueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage10value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage10valueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage11Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage11NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage11Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage11NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage11Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage11PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage11Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage11PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage11Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage11BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage11Breakdown' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage11BreakdownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage11ItemCost() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage11ItemCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage11ItemCost' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage11ItemCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage11Value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage11ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage11Value' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage11ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage12Name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage12NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage12Name' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage12NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage12Percent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage12PercentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage12Percent' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage12PercentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Damage12Breakdown() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.Damage12BreakdownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Damage12Breakdown' in table 'dtResidentialDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.Damage12BreakdownColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
