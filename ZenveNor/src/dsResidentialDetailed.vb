' Wraps one DataSet table in typed classes: the table creates rows of its own row type, re-raises
' the base row events with typed arguments, and can describe itself as an XML schema type. The row
' class reads and writes each cell through a String property. A new row comes from
' NewdtResidentialDetailRow, which goes through NewRow and then NewRowFromBuilder. The row
' constructor caches its owning table so that every property can reach its column object. Setting
' a property makes the base DataTable call OnRowChanging and OnRowChanged, which raise the typed
' events. Reading a cell that holds DBNull throws StrongTypingException instead of returning a
' value.
Option Strict Off
Option Explicit On

Partial Public Class dsResidentialDetailed
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtResidentialDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Raised from OnRowChanging before a change to a row is kept; handlers get the typed row
        ''' and the DataRowAction of the change.
        ''' </summary>
        Public Event dtResidentialDetailRowChanging As dtResidentialDetailRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged after the base RowChanged handlers have run, once the change is
        ''' in place.
        ''' </summary>
        Public Event dtResidentialDetailRowChanged As dtResidentialDetailRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting while the row still has its current values, so handlers can
        ''' read them.
        ''' </summary>
        Public Event dtResidentialDetailRowDeleting As dtResidentialDetailRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the row is marked deleted; its column properties may
        ''' throw then, since a deleted row has no current values.
        ''' </summary>
        Public Event dtResidentialDetailRowDeleted As dtResidentialDetailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewdtResidentialDetailRow() As dtResidentialDetailRow
            ' NewRow obtains the row through NewRowFromBuilder, which builds a
            ' dtResidentialDetailRow, so this cast holds. The row is detached and joins the table
            ' only once it is added to Rows.
            Return CType(Me.NewRow,dtResidentialDetailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base DataTable calls this whenever it creates a row. Returning the typed row
            ' here is what lets NewdtResidentialDetailRow and each cast of e.Row in the event
            ' overrides succeed.
            Return New dtResidentialDetailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Reports the concrete row type to the base class; it must name the same class that
            ' NewRowFromBuilder builds.
            Return GetType(dtResidentialDetailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base call comes first, so handlers of the untyped RowChanged event run before
            ' the typed one. VB creates the backing field dtResidentialDetailRowChangedEvent for
            ' the event. Testing that field means no args object is built when nobody listens.
            MyBase.OnRowChanged(e)
            If (Not (Me.dtResidentialDetailRowChangedEvent) Is Nothing) Then
                ' e.Row is cast to the typed row, which holds because every row of this table is
                ' created through NewRowFromBuilder.
                RaiseEvent dtResidentialDetailRowChanged(Me, New dtResidentialDetailRowChangeEvent(CType(e.Row,dtResidentialDetailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Runs before the proposed value is accepted. An exception thrown by a handler of
            ' either the base or the typed event leaves through the operation that made the
            ' change, and the base DataTable then does not keep the change.
            MyBase.OnRowChanging(e)
            If (Not (Me.dtResidentialDetailRowChangingEvent) Is Nothing) Then
                RaiseEvent dtResidentialDetailRowChanging(Me, New dtResidentialDetailRowChangeEvent(CType(e.Row,dtResidentialDetailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The row has already changed state here, so the typed args carry a row whose current
            ' values can no longer be read; handlers should rely on the reference and e.Action.
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtResidentialDetailRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtResidentialDetailRowDeleted(Me, New dtResidentialDetailRowChangeEvent(CType(e.Row,dtResidentialDetailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before the delete takes effect, which is the last point where handlers can
            ' still read the row's column properties.
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtResidentialDetailRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtResidentialDetailRowDeleting(Me, New dtResidentialDetailRowChangeEvent(CType(e.Row,dtResidentialDetailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovedtResidentialDetailRow(ByVal row As dtResidentialDetailRow)
            ' Rows.Remove takes the row out of the collection entirely rather than marking it
            ' Deleted as row.Delete would. The removal is therefore not kept as a pending change.
            ' A row that does not belong to this table makes the call throw.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Builds an open-content schema type for the table with two wildcards and two fixed
            ' attributes. The attributes name the dataset namespace and this table class, so a
            ' reader can map the XML back to dtResidentialDetailDataTable.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A fresh dataset instance is created only to supply its Namespace and its
            ' serializable schema.
            Dim ds As dsResidentialDetailed = New dsResidentialDetailed()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 together with MaxOccurs Decimal.MaxValue is how XmlSchemaParticle
            ' expresses an optional, unbounded repetition. Elements from the XML Schema namespace
            ' may therefore be absent or appear many times.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates wildcard content only where a matching declaration is known
            ' and skips it otherwise.
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' Only MinOccurs is set for the diffgram wildcard, and MaxOccurs keeps its default of
            ' 1, so exactly one such element is required.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' A fixed value means every instance must carry exactly this dataset's Namespace in
            ' the namespace attribute.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "dtResidentialDetailDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The dataset schema is added to xs only if no schema already stored under the same
            ' target namespace serializes to the same bytes. This check stops repeated calls from
            ' piling up copies in the set.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' s1 is written once. s2 is truncated with SetLength(0) and refilled for each
                    ' candidate, so no leftover bytes from a longer earlier schema can distort the
                    ' comparison.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Streams of different length are skipped without reading. For example,
                        ' 512 bytes against 508 bytes moves straight on to the next stored schema,
                        ' and only equal lengths reach the byte scan.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Each test reads one byte from each stream. The loop ends when s1 is
                            ' exhausted or at the first read whose two bytes differ.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 is taken as equality: the type is returned at
                            ' once and dsSchema is not added again.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Runs on the early return as well as on normal exit, so both memory streams
                    ' are closed on every path out of the Try.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when the namespace is new to xs or no stored schema compared equal; the
            ' dataset schema is added so that the fixed namespace attribute above refers to a
            ' schema the set holds.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class dtResidentialDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Friend access limits construction to this assembly; the shown caller is the table's
            ' NewRowFromBuilder. The builder ties the new row to its table before the next line
            ' reads Me.Table.
            MyBase.New(rb)
            ' Caching the typed table lets each property reach its column object without a cast on
            ' every access. The cast fails if the builder belongs to a table of another type.
            Me.tabledtResidentialDetail = CType(Me.Table,dtResidentialDetailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Subdivision() As String
            Get
                ' A DBNull cell makes the String conversion throw InvalidCastException. That
                ' exception is rewrapped as StrongTypingException and kept as the inner exception,
                ' so the getter never turns DBNull into Nothing or an empty string.
                Try 
                    Return CType(Me(Me.tabledtResidentialDetail.SubdivisionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Subdivision' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' A write outside BeginEdit makes the base row raise RowChanging and RowChanged at
                ' once, and these reach the typed events through the table's overrides. Inside an
                ' edit block they wait until EndEdit.
                Me(Me.tabledtResidentialDetail.SubdivisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Parcel() As String
            Get
                Try 
                    ' Indexing by the DataColumn object taken from the cached table avoids a
                    ' lookup by column name on each read.
                    Return CType(Me(Me.tabledtResidentialDetail.ParcelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Parcel' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' The value is stored as given, with no trimming or format check in this setter.
                Me(Me.tabledtResidentialDetail.ParcelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Lot() As String
            Get
                Try 
                    ' Same DBNull rule as the other getters: an empty cell raises
                    ' StrongTypingException, while an empty string is returned as is.
                    Return CType(Me(Me.tabledtResidentialDetail.LotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Lot' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Changing Lot raises the same RowChanging and RowChanged pair as any other
                ' column, so typed handlers cannot tell from the event which column changed.
                Me(Me.tabledtResidentialDetail.LotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LowestFloorElevation() As String
            Get
                Try 
                    ' The elevation comes back as text exactly as stored; any numeric reading of
                    ' it happens outside this property.
                    Return CType(Me(Me.tabledtResidentialDetail.LowestFloorElevationColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message is joined with & across two lines; the resulting text has the
                    ' same form as the other getters' messages.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LowestFloorElevation' in table 'dtResidentialDetail' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.LowestFloorElevationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Datum() As String
            Get
                Try 
                    ' Read through the same convert-and-rewrap path; only the column object and
                    ' the message differ.
                    Return CType(Me(Me.tabledtResidentialDetail.DatumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writes straight to the cell, and the base row then raises the change events.
                Me(Me.tabledtResidentialDetail.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CommunityName() As String
            Get
                Try 
                    ' A DBNull cell here surfaces as StrongTypingException naming CommunityName,
                    ' which tells the caller which empty column was read.
                    Return CType(Me(Me.tabledtResidentialDetail.CommunityNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CommunityName' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter does no validation of its own.
                Me(Me.tabledtResidentialDetail.CommunityNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Latitude() As String
            Get
                Try 
                    ' Latitude is held as a String, so comparisons are textual: "9.5" sorts after
                    ' "29.95" because "9" is greater than "2".
                    Return CType(Me(Me.tabledtResidentialDetail.LatitudeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Latitude' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' No range check is made, so any text, numeric or not, is accepted.
                Me(Me.tabledtResidentialDetail.LatitudeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Longitude() As String
            Get
                Try 
                    ' Like Latitude, the value is text, and reading it gives back exactly what was
                    ' written.
                    Return CType(Me(Me.tabledtResidentialDetail.LongitudeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Longitude' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing Longitude and then Latitude outside an edit block raises two separate
                ' change notifications, one per assignment.
                Me(Me.tabledtResidentialDetail.LongitudeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BName() As String
            Get
                Try 
                    ' The B-prefixed properties and the M-prefixed ones each have their own
                    ' column, so writing one group never alters the other.
                    Return CType(Me(Me.tabledtResidentialDetail.BNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BName' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stored unchanged; an empty string is kept as a value, distinct from DBNull.
                Me(Me.tabledtResidentialDetail.BNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BStreet() As String
            Get
                Try 
                    ' Follows the same getter pattern, throwing StrongTypingException on DBNull.
                    Return CType(Me(Me.tabledtResidentialDetail.BStreetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BStreet' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigns the street text to its own column with no formatting.
                Me(Me.tabledtResidentialDetail.BStreetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BCity() As String
            Get
                Try 
                    ' The getter gives back the stored text or throws; it has no fallback value.
                    Return CType(Me(Me.tabledtResidentialDetail.BCityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BCity' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writes the value directly into the cell.
                Me(Me.tabledtResidentialDetail.BCityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BState() As String
            Get
                Try 
                    ' Reads the state text as stored; there is no list of allowed values.
                    Return CType(Me(Me.tabledtResidentialDetail.BStateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BState' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Any string is accepted.
                Me(Me.tabledtResidentialDetail.BStateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BZip() As String
            Get
                Try 
                    ' Held as text, so leading zeros survive: "01234" stays five characters rather
                    ' than becoming 1234.
                    Return CType(Me(Me.tabledtResidentialDetail.BZipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BZip' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' No length or digit check is made, so both five-digit and longer forms are stored
                ' as given.
                Me(Me.tabledtResidentialDetail.BZipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BPhone() As String
            Get
                Try 
                    ' Returned exactly as stored, including any punctuation or spacing in the
                    ' number.
                    Return CType(Me(Me.tabledtResidentialDetail.BPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BPhone' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' No phone format is enforced in the setter.
                Me(Me.tabledtResidentialDetail.BPhoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BCounty() As String
            Get
                Try 
                    ' Same DBNull-to-StrongTypingException rule as the other getters.
                    Return CType(Me(Me.tabledtResidentialDetail.BCountyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BCounty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' The last of the B-prefixed columns; it writes only its own column.
                Me(Me.tabledtResidentialDetail.BCountyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MName() As String
            Get
                Try 
                    ' First of the M-prefixed properties, which mirror the B-prefixed set with
                    ' separate columns.
                    Return CType(Me(Me.tabledtResidentialDetail.MNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MName' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing here leaves BName untouched, even when both hold the same text.
                Me(Me.tabledtResidentialDetail.MNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MStreet() As String
            Get
                Try 
                    ' Reads its own street column through the cached table.
                    Return CType(Me(Me.tabledtResidentialDetail.MStreetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MStreet' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stored unchanged.
                Me(Me.tabledtResidentialDetail.MStreetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MCity() As String
            Get
                Try 
                    ' The getter throws StrongTypingException on DBNull rather than returning an
                    ' empty city.
                    Return CType(Me(Me.tabledtResidentialDetail.MCityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MCity' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Direct cell write.
                Me(Me.tabledtResidentialDetail.MCityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MState() As String
            Get
                Try 
                    ' Text as stored; no allowed-value check.
                    Return CType(Me(Me.tabledtResidentialDetail.MStateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MState' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Any string is accepted.
                Me(Me.tabledtResidentialDetail.MStateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MZip() As String
            Get
                Try 
                    ' Like BZip, the value is text, so leading zeros are preserved.
                    Return CType(Me(Me.tabledtResidentialDetail.MZipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MZip' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stored unchanged, with no length check.
                Me(Me.tabledtResidentialDetail.MZipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MPhone() As String
            Get
                Try 
                    ' Returned exactly as stored.
                    Return CType(Me(Me.tabledtResidentialDetail.MPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MPhone' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' No phone format is enforced.
                Me(Me.tabledtResidentialDetail.MPhoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MCounty() As String
            Get
                Try 
                    ' Same DBNull rule as the other getters.
                    Return CType(Me(Me.tabledtResidentialDetail.MCountyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MCounty' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writes only the MCounty column.
                Me(Me.tabledtResidentialDetail.MCountyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CareOf() As String
            Get
                Try 
                    ' Stands apart from both address groups; an empty cell throws
                    ' StrongTypingException like the rest.
                    Return CType(Me(Me.tabledtResidentialDetail.CareOfColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CareOf' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stored as given.
                Me(Me.tabledtResidentialDetail.CareOfColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property YearOfConstruction() As String
            Get
                Try 
                    ' The year is held as a String, so "1998" and "98" are different values, and
                    ' arithmetic on the year needs a conversion first.
                    Return CType(Me(Me.tabledtResidentialDetail.YearOfConstructionColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message is split with & across two lines; only the layout differs from
                    ' the other getters' messages.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YearOfConstruction' in table 'dtResidentialDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtResidentialDetail.YearOfConstructionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CauseOfDamage() As String
            Get
                Try 
                    ' Reads the text as stored; there is no list of allowed causes.
                    Return CType(Me(Me.tabledtResidentialDetail.CauseOfDamageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CauseOfDamage' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' Any string is accepted.
                Me(Me.tabledtResidentialDetail.CauseOfDamageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateOfDamage() As String
            Get
                Try 
                    ' The date is text; neither accessor parses it as a DateTime, so its format is
                    ' whatever was written.
                    Return CType(Me(Me.tabledtResidentialDetail.DateOfDamageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateOfDamage' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' A value such as an unparseable date string is stored without complaint.
                Me(Me.tabledtResidentialDetail.DateOfDamageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DurationOfFlood() As String
            Get
                Try 
                    ' The duration is text; any unit or number inside it is not interpreted here.
                    Return CType(Me(Me.tabledtResidentialDetail.DurationOfFloodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DurationOfFlood' in table 'dtResidentialDetail' is DBNull.", e)
                End Try
            End Get
            Set
                ' The last column setter; like every other setter, it raises the row change events
                ' through the base DataRow.
                Me(Me.tabledtResidentialDetail.DurationOfFloodColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
